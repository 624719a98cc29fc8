' Declares the designer-side half of a Windows Forms report-criteria form that combines standard
' WinForms controls with DevExpress editors. The controls include a toolbar, a group of radio
' buttons, text boxes with seek buttons for entering ranges, date, month, year and tax-type
' inputs, a progress bar, a tab page, and editor templates for a grid. The constructor must build
' the controls through InitializeComponent before anything else touches them, and Dispose releases
' the designer's component container. String and Boolean fields hold per-form flag state and fixed
' message texts.
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
'-----------
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEdit
Imports Stimulsoft.Report
'------------

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_repbilling
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new instance to a
    ''' field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are shared editor templates that grid columns borrow, so one item can serve
    ''' several columns at once.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive under WinForms, so
    ''' checking one clears the others in that container.
    ''' </summary>
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBegincard As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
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
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents LbEndacccode As System.Windows.Forms.Label
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents LbEndgroup As System.Windows.Forms.Label
    Friend WithEvents LbBegingroup As System.Windows.Forms.Label
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents LbEndar As System.Windows.Forms.Label
    Friend WithEvents LbBeginar As System.Windows.Forms.Label
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' These flags are the strings "Y" and "N" rather than Booleans, and all three start as "Y".
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' This flag starts as the string "N", while mChkLoop next to it is a real Boolean starting at
    ''' False, so both flag styles are in use side by side.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False

    ''' <summary>
    ''' The message texts are fixed field values kept with the form instead of being built at run
    ''' time.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent creates and wires every WithEvents control declared above, so any setup
    ''' that touches a control must come after this call or it will find Nothing.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is non-null only when the designer created container-owned parts.
        ' Disposing is False on the finalizer path, where managed objects must be left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the Form releases its own handle and child controls
        ' even when there is no container to dispose.
        MyBase.Dispose(disposing)
    End Sub

End Class
