' Declares the controls and state of a Windows Forms form: DevExpress grid columns and repository
' editors for line items (price, amount, discount, tax), calculator editors for the totals, a
' tax-type combo box and a rate editor. It also keeps permission flags and run-state flags as
' "Y"/"N" strings, working values, and Thai prompt, warning and error texts. The constructor
' builds the controls through InitializeComponent, and Dispose releases the components container
' before the base form is torn down.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these columns and editors through Handles clauses; a
    ''' reassigned field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Taxcalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitempercent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Priceamount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Moneytrade As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Moneytax As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents TxtTaxrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Amount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtTotalamount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotaltax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotaltrade As DevExpress.XtraEditors.CalcEdit
    ''' <summary>
    ''' Repository items are editors that the grid shares across cells, so one instance serves every
    ''' row of its column.
    ''' </summary>
    Friend WithEvents RpAcccode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpReduce As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents TxtDocemail As System.Windows.Forms.TextBox
    Friend WithEvents ImageList As System.Windows.Forms.ImageList

    ''' <summary>
    ''' Every permission starts as "Y", so each action stays allowed unless other code stores a
    ''' different string.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"

    Dim mFormtext As String = ""
    ''' <summary>
    ''' Run-state flags start as "N" and are compared as strings, unlike the Boolean mChkLoop.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    Dim mChkrunTempdoc As String = "N"
    Dim mChkLoop As Boolean = False

    Dim mCreditmoney As Decimal
    Dim mDigitalChk As Object = False

    Dim mDsTemp As DataSet
    Dim mImmages As Object
    Dim mBitConvert() As Byte
    Dim mPathfile As String = ""

    ''' <summary>
    ''' The trailing space lets a reason be appended directly after this text.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการบัญชีโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "ไม่มีการป้อนปีที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "ไม่มีการป้อนเดือนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "ไม่มีการป้อนเลขที่สัญญา โปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "ไม่มีการป้อนรหัสห้องพักโปรดตรวจสอบ ! "
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mDupMsg2 As String = "ข้อมูลรหัสบัญชีซ้ำ ต้องการทำงานต่อ หรือไม่ !"

    ''' <summary>
    ''' The WithEvents fields stay Nothing until InitializeComponent assigns them, so no code may
    ''' touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, not from a finalizer, and only
            ' when the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
