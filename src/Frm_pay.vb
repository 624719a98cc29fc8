' Declares a payment-entry form's controls and its per-form state. The constructor builds the
' controls, and Dispose releases the components the designer holds. The controls pair labels with
' plain text boxes, DevExpress date editors, DevExpress calculator editors for the totals, a
' sale-type combo box and several buttons. A private block of fields holds Y/N permission and
' numbering flags, image buffers and Thai-language message texts that other members of the partial
' class can read.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every WithEvents control field below stays Nothing until InitializeComponent has run, so
    ''' nothing may touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'System.Windows.Forms.Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form disposal still runs even if releasing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose, when disposing is True, and
            ' only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call disposes the form's window handle and its child controls, so it has to
            ' run whatever happens above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls, and Friend
    ''' makes them reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' These two fields are DevExpress DateEdit controls, so they hold date values rather than free
    ''' text.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDateline As System.Windows.Forms.Label
    Friend WithEvents TxtDateline As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BtnArcode As System.Windows.Forms.Button
    ''' <summary>
    ''' The totals, the discount as money and as a percentage, the amount, the tax and the trade
    ''' total are numeric CalcEdit controls, not text boxes.
    ''' </summary>
    Friend WithEvents TxtTotalall As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    Friend WithEvents TxtTotalreducemoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalreducemoney As System.Windows.Forms.Label
    Friend WithEvents TxtTotalreducepercent As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalreducepercent As System.Windows.Forms.Label
    Friend WithEvents TxtTotalamount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalamount As System.Windows.Forms.Label
    Friend WithEvents TxtTotaltax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotaltax As System.Windows.Forms.Label
    Friend WithEvents TxtTotaltrade As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotaltrade As System.Windows.Forms.Label
    Friend WithEvents ComboSaletype As System.Windows.Forms.ComboBox
    Friend WithEvents LbSaletype As System.Windows.Forms.Label
    Friend WithEvents LbcBookacc As System.Windows.Forms.Label
    Friend WithEvents LbcBookname As System.Windows.Forms.Label
    Friend WithEvents LbcBookdes As System.Windows.Forms.Label
    Friend WithEvents LbcBookcode As System.Windows.Forms.Label
    Friend WithEvents LbBookacc As System.Windows.Forms.Label
    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents BtnAddbook As System.Windows.Forms.Button
    Friend WithEvents LbApcode As System.Windows.Forms.Label

#Region " Std. DB I/O Code "

    ''' <summary>
    ''' The permission flags are the strings "Y" and "N" rather than Booleans. All of them start as
    ''' "Y", so every action is allowed until something sets a flag to "N".
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""

    ''' <summary>
    ''' The three numbering flags use the same "Y"/"N" convention and start as "N".
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkrunTempdoc As String = "N"

    ''' <summary>
    ''' mImmages is typed Object and mBitConvert is a byte array; the code shown places no limit on
    ''' what they hold.
    ''' </summary>
    Private mImmages As Object
    Private mBitConvert() As Byte
    Private mChkLoop As Boolean = False
    Private mPathfile As String = ""

    ''' <summary>
    ''' mErrorMsg ends with a space, so any text appended to it stays separated from the message.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลเลขที่เอกสาร โปรดตรวจสอบ !"
    Private mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "งวดการชำระนี้มีการคำนวณไปแล้ว โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "ไม่มีการป้อนเลขที่สัญญา โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "เลขที่สัญญามีการรับชำระเงินแล้วในงวดนี้ โปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "ไม่มีการป้อนรายละเอียดค่าเช่า โปรดตรวจสอบ !"
    Private mWarningMsg7 As String = "งวดการชำระนี้ยังไม่มีการประมวลผลต้องการดึงข้อมูล เพื่อประมวลผลหรือไม่ ?"
    Private mProcessMsg As String = "การคำนวนค่าเช่าเสร็จสมบูรณ์ "
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"
    Private mDupMsg2 As String = "ข้อมูลรหัสบัญชีซ้ำ ต้องการทำงานต่อ หรือไม่ !"

    ''' <summary>
    ''' mChkdoc starts as False, while mPartpay holds a fixed Thai text.
    ''' </summary>
    Private mChkdoc As Boolean = False
    Private mPartpay As String = "ค่าใช้จ่ายอื่นๆ"

#End Region

End Class
