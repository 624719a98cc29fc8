' Declares the controls and form-level state of a report form: a toolbar with print, design, clear
' and exit buttons, ten numbered radio buttons, date, year and month inputs, begin and end range
' text boxes, and a progress bar. The constructor builds every control through
' InitializeComponent, so all control fields stay Nothing until it has run. Dispose releases the
' designer's components container and then the base form. Permission and mode settings are kept as
' "Y"/"N" strings rather than Booleans, and user-facing message texts are held as fields.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports Stimulsoft
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Base.Drawing
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_reparcardremain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in any part of this partial class bind to these controls'
    ''' events, and Friend access makes each control reachable from elsewhere in the same assembly.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons 01 through 10 are all declared but not in numeric order, so find one by its
    ''' number rather than by its position in this list.
    ''' </summary>
    Friend WithEvents RadioButton05 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton04 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton03 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton02 As System.Windows.Forms.RadioButton
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents RadioButton08 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton06 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBegincard As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbCondition As System.Windows.Forms.Label
    Friend WithEvents ComboCondition As System.Windows.Forms.ComboBox
    Friend WithEvents ComboCardstatus As System.Windows.Forms.ComboBox
    Friend WithEvents LbCardstatus As System.Windows.Forms.Label
    Friend WithEvents LbEndcard As System.Windows.Forms.Label
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents BtnSeekend As System.Windows.Forms.Button
    Friend WithEvents BtnSeekbegin As System.Windows.Forms.Button
    Friend WithEvents TxtBegin As System.Windows.Forms.TextBox
    Friend WithEvents TxtEnd As System.Windows.Forms.TextBox
    Friend WithEvents LbRoomend As System.Windows.Forms.Label
    Friend WithEvents LbRoombegin As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtCondition is a numeric CalcEdit, unlike TxtBegin and TxtEnd, which are plain TextBox
    ''' controls holding free text.
    ''' </summary>
    Friend WithEvents TxtCondition As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents RadioButton09 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton01 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents LbEndacccode As System.Windows.Forms.Label
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents ComboMonthacc As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents LbBegingroup As System.Windows.Forms.Label
    Friend WithEvents LbEndgroup As System.Windows.Forms.Label
    Friend WithEvents RadioButton07 As System.Windows.Forms.RadioButton

    '----------------------------------------------------------------
    Dim mCanopen As String = "Y"                  '// เปิดดูฟอร์ม = "Y" ,ไม่ให้เปิด = "N" 
    ''' <summary>
    ''' These flags are strings, so any check has to compare against the literal "Y" or "N"; a value
    ''' other than those two matches neither test.
    ''' </summary>
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"            '// ออกรายงาน = "Y" ,ไม่ให้ออก = "N" 
    '-----------------------------------------------------------------------------------------------------------
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"                '//ใ ให้วันที่บันทึกวันเดียวกับวันที่เอกสาร = "Y", กำหนดเอง = "N"
    ''' <summary>
    ''' mChkLoop is the only Boolean among the state fields here and starts as False for each new
    ''' form instance.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    '----------------------------------------------------------------------------------------------------------- ประกาศตัวแปรไว้ในโปรแกรมย่อยไม่ได้ *****
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The message texts are fields, so every handler in this form shares one copy; changing the
    ''' wording here changes it everywhere these fields are read.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing and touching one would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no container-owned components; the check
        ' avoids a NullReferenceException and skips disposal when disposing is False, as on a
        ' finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose is called whether or not disposing is True, so the underlying Form
        ' always releases its own window handle and resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
