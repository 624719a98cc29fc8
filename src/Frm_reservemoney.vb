' Holds the state of this form: permission flags, run switches, amounts, room and reference
' fields, and the Thai texts it shows for confirmations and input warnings. The constructor builds
' the controls through InitializeComponent, and Dispose releases the designer's component
' container before the base form cleans up.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Variables"
    ''' <summary>
    ''' Permission flags use "Y" for allowed, and every flag starts as allowed.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    ''' <summary>
    ''' These switches use "N" for off and start off.
    ''' </summary>
    Private mChkrundoc As String = "N"
    Private mChkruntax As String = "N"
    Private mChkLoop As Boolean = False
    Private mCreditmoney As Decimal
    Private mWaterratemain As Decimal
    Private mRoomcode As String
    Private mRefdoccard As String
    ''' <summary>
    ''' The text ends with a space, so any cause placed after it stays separated.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสาร โปรดตรวจสอบ !"
    Private mWarningMsg1 As String = "ไม่มีการป้อนเงินประกันที่ชำระโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Private mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียด โปรดตรวจสอบ ! "
    Private mWarningMsg5 As String = "ไม่มีการป้อนเลขที่ใบเสร็จ โปรดตรวจสอบ ! "
    Private mWarningMsg6 As String = "ไม่มีการป้อนรหัสบัญชีธนาคาร/เงินสด โปรดตรวจสอบ ! "
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Private mChkDeposit As String = "จำนวนเงินประกันไม่พอจ่าย โปรดตรวจสอบ !"

#End Region

    ''' <summary>
    ''' InitializeComponent has to run first so the designer's controls exist before other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not during finalization, and
            ' only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
