' Partial designer class for a Windows Forms billing screen that declares labels, a toolbar design
' button and the form's working state, and handles construction and disposal. Permission flags
' default to "Y" and run-control flags to "N", so every action is allowed and no document or tax
' run is marked until other code changes them. Thai message fields hold the confirmation, warning
' and result texts for save, edit, delete, payment-period, contract, receipt, account-code and
' duplicate checks.
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents LbChkRefdoctype As System.Windows.Forms.Label
    Friend WithEvents LbChkstatus As System.Windows.Forms.Label
    Friend WithEvents LbStatus As System.Windows.Forms.Label

    '/// ตัวแปรกำหนดสิทธิ์ในการใช้งาน form
    Dim mCanopen As String = "Y"
    ''' <summary>
    ''' Permission flags are "Y"/"N" strings rather than Booleans, so comparisons against them must
    ''' use the exact letter.
    ''' </summary>
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    '/// ตัวแปรควบคุมการทำงาน
    Private mChkrundoc As String = "N"
    ''' <summary>
    ''' Run-control flags start as "N", meaning no document, tax or temporary-document run has been
    ''' marked yet.
    ''' </summary>
    Private mChkruntax As String = "N"
    Private mChkrunTempdoc As String = "N"
    Private mImmages As Object
    Private mBitConvert() As Byte
    Private mChkLoop As Boolean = False
    Private mPathfile As String = ""

    ''' <summary>
    ''' The error prefix ends with "because" and a trailing space so that a reason can be appended
    ''' directly after it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Each warning names one required input or conflicting state, such as a missing document
    ''' number, payment month or year, an already-paid installment, or a changed reference document.
    ''' </summary>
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

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' the designer code creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, because during finalization
            ' they may already have been collected; the Finally block still runs the base Dispose
            ' if this throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
