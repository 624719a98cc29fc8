' Declares the controls, permission flags, working values and Thai message texts of an electric
' meter form, and disposes its components when the form is disposed. The toolstrip buttons, the
' year and month inputs, the person fields and the grid all live on one form. The grid has columns
' for a contract document, a room code, old and new meter readings, units, rate, money and type.
' Cells are edited through calculator and button editors, and every control is declared WithEvents
' so handlers can attach to it with Handles clauses. Every permission flag starts as "Y" and both
' check flags start as "N".
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these controls, and WithEvents
    ''' rewires any Handles-bound handlers whenever a field is reassigned.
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
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' A DevExpress date editor, so its value is a date rather than free text.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtPersonname As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Repository items are in-place grid cell editors: the button edits show a clickable button
    ''' beside the cell text, and the calc edits further down give numeric entry with a drop-down
    ''' calculator.
    ''' </summary>
    Friend WithEvents RpStcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtPersoncode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekPersoncode As System.Windows.Forms.Button
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents BtnSeekelectric As System.Windows.Forms.Button
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Arcarddoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roomcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OldElectricmeter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Electricmeter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Electricmeterunit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpOldElectricmeter As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpElectricmeter As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpElectricmeterunit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpArcarddoc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Rp As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' A masked text box, so the year is typed against a fixed input mask.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents RpRoomcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Electricrate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpElectricrate As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Electricmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpElectricmoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbPersontitle As System.Windows.Forms.Label
    Friend WithEvents TxtPersontitle As System.Windows.Forms.TextBox
    Friend WithEvents Electrictype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAll As System.Windows.Forms.Button

    ''' <summary>
    ''' The permission flags are strings rather than Booleans, so any check against them must
    ''' compare against the exact text "Y" or "N".
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' Both check flags start as "N", the opposite of the permission defaults above.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    ''' <summary>
    ''' Starts False until code sets it.
    ''' </summary>
    Private mChkLoop As Boolean = False
    ''' <summary>
    ''' Both Decimal fields are declared in one statement and start at zero.
    ''' </summary>
    Private mCreditmoney, mElectricratemain As Decimal
    ''' <summary>
    ''' The error prefix ends with a space, so a reason appended to it reads as one sentence; the
    ''' next three texts ask for confirmation to save, edit and cancel.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The warnings cover a missing month, a missing year, an amount that differs from the paid
    ''' amount, missing lease details, a wrong unit count, a duplicate room number, a room that
    ''' cannot be chosen, a duplicate contract number, and a contract not charged for electricity.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียดสัญญาเช่า โปรดตรวจสอบ ! "
    Private mWarningMsg5 As String = "จำนวนหน่วยผิดพลาด โปรดตรวจสอบ ! "
    Private mWarningMsg6 As String = "เลขที่ห้องพักซ้ำ โปรดตรวจสอบ !"
    Private mWarningMsg7 As String = "ไม่สามารถเลือกห้องนี้ได้ โปรดตรวจสอบ !"
    Private mWarningMsg8 As String = "เลขที่สัญญาซ้ำ โปรดตรวจสอบ !"
    Private mWarningMsg9 As String = "เลขที่สัญญานี้ ไม่คิดค่าไฟ โปรดตรวจสอบ !"


    ''' <summary>
    ''' General texts for data that was not found and for duplicate data.
    ''' </summary>
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' Integer that starts at zero.
    ''' </summary>
    Private mMaxmeter As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form release its handle and child controls even if
        ' disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose call, not from the
            ' finalizer, and components stays Nothing when no component was added to the
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
