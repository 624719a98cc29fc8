' Designer-generated half of a Windows Forms window, written in Visual Basic, that lays out fields
' for a record-entry screen. It declares the toolbar, labels, text boxes, combo boxes and
' DevExpress editors. It also holds class-level state: permission flags, two option flags, two
' Decimal amounts and Thai message texts that other members of the partial class can read. The
' constructor calls InitializeComponent, which creates the controls. Dispose later releases them
' through the components container.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Repository
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class still disposes the window even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The container can also be Nothing if the designer never created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and child controls here, so this call must
            ' not be skipped.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields stay Nothing until InitializeComponent assigns them. Assigning a new
    ''' instance later moves any Handles-clause event handlers to that new control.
    ''' </summary>
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' DevExpress DateEdit holds a date value rather than free text, unlike the plain TextBox
    ''' fields.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtPersonname As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtPersoncode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekPersoncode As System.Windows.Forms.Button
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents TxtMaintainby As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaintaindes4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaintaindes2 As System.Windows.Forms.TextBox
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents TxtMaintaindes3 As System.Windows.Forms.TextBox
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents LbMaintaindes1 As System.Windows.Forms.Label
    Friend WithEvents TxtMaintaindes1 As System.Windows.Forms.TextBox
    Friend WithEvents LbRoomcode As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnRoomcode As System.Windows.Forms.Button
    ''' <summary>
    ''' DevExpress TimeEdit keeps the time of day separately from the date editor above.
    ''' </summary>
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LbArcarddoc As System.Windows.Forms.Label
    Friend WithEvents TxtArcarddoc As System.Windows.Forms.TextBox
    Friend WithEvents LbTechtitle As System.Windows.Forms.Label
    Friend WithEvents TxtTechtitle As System.Windows.Forms.TextBox
    Friend WithEvents LbTechcode As System.Windows.Forms.Label
    Friend WithEvents LbTechname As System.Windows.Forms.Label
    Friend WithEvents TxtTechcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnTechcode As System.Windows.Forms.Button
    Friend WithEvents TxtTechname As System.Windows.Forms.TextBox
    Friend WithEvents LbPersontitle As System.Windows.Forms.Label
    Friend WithEvents TxtPersontitle As System.Windows.Forms.TextBox
    Friend WithEvents ComboRefbilltype As System.Windows.Forms.ComboBox
    Friend WithEvents LbRefbilltype As System.Windows.Forms.Label
    Friend WithEvents ComboMaintainstatus As System.Windows.Forms.ComboBox
    Friend WithEvents LbMendstatus As System.Windows.Forms.Label
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    ''' <summary>
    ''' DevExpress CalcEdit edits a numeric value, so code reading it works with a number rather
    ''' than parsing text.
    ''' </summary>
    Friend WithEvents TxtTotalall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbDayrepair As System.Windows.Forms.Label
    Friend WithEvents TxtDayrepair As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbMaintainby As System.Windows.Forms.Label
    Friend WithEvents BtnSeekdoc As System.Windows.Forms.Button

    ''' <summary>
    ''' Permission flags are stored as the strings "Y" or "N" and all start as "Y". Any check must
    ''' compare against that exact text.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' These two option flags use the same "Y"/"N" convention but start as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    ''' <summary>
    ''' With no initializer, both Decimal fields start at 0 until other code sets them.
    ''' </summary>
    Private mCreditmoney As Decimal
    Private mWaterratemain As Decimal
    ''' <summary>
    ''' Dim at class level is Private in Visual Basic. This error prefix ends in a space, so any
    ''' text appended after it stays separated.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The confirmation and warning texts below are user-facing Thai messages, kept in fields so
    ''' every handler shows the same wording.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสาร โปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนรหัสห้องพัก โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mChkDeposit As String = "จำนวนเงินประกันไม่พอจ่าย โปรดตรวจสอบ"

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because every WithEvents
    ''' field is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
