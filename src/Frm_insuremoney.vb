' Windows Forms designer half of Frm_insuremoney, a form for a deposit or insurance payment
' record. It declares the form's controls: labels, text boxes, DevExpress calculator, date and
' time editors, a tab control, a toolstrip with save, delete, clear, print, design and exit
' buttons, and a PowerPacks rectangle. It also holds form-level state: permission flags, run
' flags, amounts and prompt texts. The constructor builds the controls first, and Dispose releases
' the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any other setup, because it assigns every WithEvents
    ''' control field; code added below that call can rely on the controls existing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if releasing the component
        ' container throws.
        Try
            ' components stays Nothing when no designer component needs a container. Components
            ' are released only when disposing is True, which is the explicit Dispose path and not
            ' finalization.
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
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new control to a
    ''' field moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbPaytype As System.Windows.Forms.Label
    Friend WithEvents LbAcctype As System.Windows.Forms.Label
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents LbAccdes As System.Windows.Forms.Label
    Friend WithEvents LbAcccodeh As System.Windows.Forms.Label
    Friend WithEvents LbDoccode As System.Windows.Forms.Label
    Friend WithEvents TxtDoccode As System.Windows.Forms.TextBox
    Friend WithEvents TxtPart As System.Windows.Forms.TextBox
    Friend WithEvents LbPart As System.Windows.Forms.Label
    Friend WithEvents LbDocbranchcode As System.Windows.Forms.Label
    Friend WithEvents TxtDocbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtDocidcard As System.Windows.Forms.TextBox
    Friend WithEvents LbDocidcard As System.Windows.Forms.Label
    Friend WithEvents LbRecvinsure As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtRecvinsure and TxtPayinsure are DevExpress CalcEdit numeric editors, so they hold amounts
    ''' rather than free text.
    ''' </summary>
    Friend WithEvents TxtRecvinsure As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbPayinsure As System.Windows.Forms.Label
    Friend WithEvents TxtPayinsure As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbArcarddoc As System.Windows.Forms.Label
    Friend WithEvents TxtArcarddoc As System.Windows.Forms.TextBox
    Friend WithEvents LbRoomcode As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnRoomcode As System.Windows.Forms.Button
    ''' <summary>
    ''' TxtTimes is a DevExpress TimeEdit, and TxtDays below is a DateEdit, so both carry typed date
    ''' or time values.
    ''' </summary>
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents TxtDocemail As System.Windows.Forms.TextBox
    Friend WithEvents LbDocemail As System.Windows.Forms.Label
    Friend WithEvents TxtDoctel As System.Windows.Forms.TextBox
    Friend WithEvents LbDoctel As System.Windows.Forms.Label
    Friend WithEvents LbDocaddr As System.Windows.Forms.Label
    Friend WithEvents TxtDocaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDocaddr1 As System.Windows.Forms.TextBox
    Friend WithEvents LbDoctitle As System.Windows.Forms.Label
    Friend WithEvents TxtDoctitle As System.Windows.Forms.TextBox
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents TxtDocname As System.Windows.Forms.TextBox
    Friend WithEvents LbDocname As System.Windows.Forms.Label
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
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
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents LbBookacc As System.Windows.Forms.Label
    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents BtnAddbook As System.Windows.Forms.Button
    Friend WithEvents LbcBookacc As System.Windows.Forms.Label
    Friend WithEvents LbcBookname As System.Windows.Forms.Label
    Friend WithEvents LbcBookdes As System.Windows.Forms.Label
    Friend WithEvents LbcBookcode As System.Windows.Forms.Label
    ''' <summary>
    ''' ShapeContainer1 is the surface that hosts RectangleShape1; PowerPacks shapes draw only
    ''' inside such a container.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape

    ''' <summary>
    ''' Permission flags are stored as "Y" or "N" strings rather than Booleans, and each one
    ''' defaults to "Y", so every action is allowed until something changes it.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' mChkrundoc and mChkruntax use the same "Y"/"N" convention but start as "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' mCreditmoney and mWaterratemain start at zero. mRoomcode and mRefdoccard start as Nothing,
    ''' so calling string members on them before they are assigned throws NullReferenceException.
    ''' </summary>
    Dim mCreditmoney As Decimal
    Dim mWaterratemain As Decimal
    Dim mRoomcode As String
    Dim mRefdoccard As String

    ' Error Message
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Thai confirmation prompts that ask whether to save, edit or cancel the current record.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Thai validation warnings. In order they report a missing document number, missing deposit
    ''' amount paid, missing year paid, an amount that differs from the amount paid, missing
    ''' details, missing receipt number and missing bank or cash account code.
    ''' </summary>
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสาร โปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเงินประกันที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียด โปรดตรวจสอบ ! "
    Dim mWarningMsg5 As String = "ไม่มีการป้อนเลขที่ใบเสร็จ โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "ไม่มีการป้อนรหัสบัญชีธนาคาร/เงินสด โปรดตรวจสอบ ! "
    ''' <summary>
    ''' Thai messages reporting that no data was found and that the data is a duplicate.
    ''' </summary>
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' Thai message stating that the deposit amount is not enough to cover the payment.
    ''' </summary>
    Dim mChkDeposit As String = "จำนวนเงินประกันไม่พอจ่าย โปรดตรวจสอบ !"

End Class
