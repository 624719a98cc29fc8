' Designer half of the billing form: the constructor builds its controls, Dispose frees the
' designer component container before the base form, and the fields hold label controls and form
' state. The permission flags start at "Y" and the numbering flags at "N" until other code changes
' them. The Thai strings are the confirmation prompts and validation warnings shown to the user.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, or the WithEvents label fields stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' components is Nothing when the designer added no components. When disposing is
            ' False, managed objects are left alone.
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
    ''' WithEvents lets Handles clauses in the form code bind to these labels' events.
    ''' </summary>
    Friend WithEvents LbBookacc As System.Windows.Forms.Label
    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents LbChkRefdoctype As System.Windows.Forms.Label
    Friend WithEvents LbStatus As System.Windows.Forms.Label
    Friend WithEvents LbChkstatus As System.Windows.Forms.Label
    Friend WithEvents LbRemaindeposit As System.Windows.Forms.Label
    Friend WithEvents LbDeposit As System.Windows.Forms.Label
    Friend WithEvents LbRemainreserve As System.Windows.Forms.Label
    Friend WithEvents LbReserve As System.Windows.Forms.Label

    ''' <summary>
    ''' Each permission flag is a "Y"/"N" string, and every one starts as "Y", so all actions are
    ''' allowed by default.
    ''' </summary>
    Private mCanopen As String = "Y"         'กำหนดค่าเริ่มต้น
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' These flags hold "N" until set elsewhere.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkrunTempdoc As String = "N"

    Private mImmages As Object
    Private mBitConvert() As Byte
    Private mChkLoop As Boolean = False
    Private mPathfile As String = ""
    ''' <summary>
    ''' The trailing space keeps any reason appended to this prefix separated from it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลเลขที่เอกสาร โปรดตรวจสอบ !"
    Private mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "งวดการชำระนี้มีการรับชำระไปแล้ว โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "ไม่มีการป้อนเลขที่สัญญา โปรดตรวจสอบ !"
    Private mWarningMsg5 As String = "ไม่มีการป้อนรายละเอียดค่าเช่า โปรดตรวจสอบ !"
    Private mWarningMsg6 As String = "ไม่มีการป้อนเลขที่ใบเสร็จ โปรดตรวจสอบ !"
    Private mWarningMsg7 As String = "มีการเปลี่ยนแปลง อ้างถึงเลขที่เอกสาร กรุณายกเลิกเอกสารเดิมก่อน โปรดตรวจสอบ !"
    Private mWarningMsg8 As String = "ไม่มีการป้อนรหัสบัญชีธนาคาร/เงินสด โปรดตรวจสอบ ! "
    Private mProcessMsg As String = "การคำนวนค่าเช่าเสร็จสมบูรณ์ "
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"
    Private mChkdoc As Boolean = False
    Private mStatus As String = "N"

End Class
