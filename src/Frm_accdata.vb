' Declares the controls, state fields and prompt texts of a Windows Forms data-entry form built
' with standard and DevExpress editors. The controls are a toolbar, date and time pickers,
' document and book fields, an account-line grid with paid and received amount columns, and two
' total boxes. Permission and option flags are kept as "Y"/"N" strings rather than Booleans. The
' Thai message strings are kept here so that every prompt and warning is worded in one place.
' Dispose frees the designer component container before the base form releases its own resources,
' and the constructor builds the controls first.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository 
Imports DevExpress.XtraGrid.Columns 
Imports DevExpress.Utils
Imports Stimulsoft.Report


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally, so the form's own resources are released even if
        ' disposing the component container throws.
        Try
            ' The container is only disposed on an explicit Dispose call (disposing True), not
            ' from finalization, and only if designer code ever created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses; each field is
    ''' Nothing until the constructor has run InitializeComponent.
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
    ''' Date and time are held in separate DevExpress editors, a DateEdit here and a TimeEdit for
    ''' TxtTimes.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents TxtFrmsrc As System.Windows.Forms.TextBox
    Friend WithEvents LbPaymoney As System.Windows.Forms.Label
    ''' <summary>
    ''' The total paid and total received amounts are CalcEdit boxes, so they hold numeric values
    ''' rather than free text.
    ''' </summary>
    Friend WithEvents TxtTotalpaymoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbRecvmoney As System.Windows.Forms.Label
    Friend WithEvents TxtTotalrecvmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtSrcdoc As System.Windows.Forms.TextBox
    Friend WithEvents TxtBookacc As System.Windows.Forms.TextBox
    Friend WithEvents LbBookacc As System.Windows.Forms.Label
    Friend WithEvents TxtBookname As System.Windows.Forms.TextBox
    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents TxtBookdes As System.Windows.Forms.TextBox
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents TxtBookcode As System.Windows.Forms.TextBox
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents BtnBookcode As System.Windows.Forms.Button
    ''' <summary>
    ''' The account lines are shown in a DevExpress grid; GridView is the view that defines the row
    ''' layout and the columns declared below.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Acccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Acctype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paytype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Part As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paymoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents Recvmoney As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' These are shared repository editors that grid columns can use for in-cell numeric editing;
    ''' declaring them alone attaches them to no column.
    ''' </summary>
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A button-edit repository item, so an account-code cell can show an embedded button beside
    ''' its text.
    ''' </summary>
    Friend WithEvents RpAcccode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

#Region "Statement Variable"

    ''' <summary>
    ''' Each permission flag is a string that starts as "Y", so the form allows every action until
    ''' something sets a flag to another value.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y" 
    Private mCandesign As String = "Y" 
    Private mFormtext As String = ""
    ''' <summary>
    ''' These two options start as "N", the opposite default from the permission flags above.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkLoop As Boolean = False

    ''' <summary>
    ''' These Decimal fields and the string fields below have no initializer, so they start as 0 and
    ''' Nothing.
    ''' </summary>
    Private mCreditmoney  As Decimal
    Private mWaterratemain As Decimal
    Private mRoomcode,mRefdoccard As String

#End Region

#Region "Message"

    ''' <summary>
    ''' This is a prefix meaning "cannot handle the data because", meant to be followed by the
    ''' specific reason.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These are yes/no confirmation questions for saving, editing and cancelling a record.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' These warnings report a missing or inconsistent input, such as a missing document number,
    ''' deposit, year, details, receipt number or bank/cash account code.
    ''' </summary>
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสาร โปรดตรวจสอบ !" 
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเงินประกันที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !" 
    ''' <summary>
    ''' This warning says the amount does not equal the amount paid.
    ''' </summary>
    Dim mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"  
    Dim mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียด โปรดตรวจสอบ ! "
    Dim mWarningMsg5 As String = "ไม่มีการป้อนเลขที่ใบเสร็จ โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "ไม่มีการป้อนรหัสบัญชีธนาคาร/เงินสด โปรดตรวจสอบ ! "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' This warning says the deposit is not enough to cover the payment.
    ''' </summary>
    Dim mChkDeposit As String = "จำนวนเงินประกันไม่พอจ่าย โปรดตรวจสอบ !"


#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field above stays
    ''' Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
