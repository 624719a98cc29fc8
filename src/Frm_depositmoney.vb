' Holds the designer-managed half of a Windows Forms deposit screen: its toolbar, labels, text
' boxes, DevExpress date, time and calculator editors, and a Power Packs rectangle. It also holds
' per-form permission flags, running-number flags, a few working values and fixed Thai prompt and
' warning strings. Field initializers run before the constructor body, so the flags and messages
' already have their defaults when InitializeComponent builds the controls. Dispose releases the
' designer component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if disposing the component container
        ' throws, so the form's window handle and child controls are still released.
        Try
            ' Managed components are only released on an explicit Dispose (disposing True), not
            ' from the finalizer path. The Nothing check covers a form whose designer never
            ' created the container.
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
    ''' WithEvents lets handler methods attach with Handles clauses, and Friend access lets other
    ''' code in the same assembly reach each control directly.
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
    ''' TxtDays is a DevExpress DateEdit, so its value is a date chosen from a drop-down calendar
    ''' rather than free text. The time of day is kept separately in the TimeEdit TxtTimes.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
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
    Friend WithEvents LbRoomcode As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnRoomcode As System.Windows.Forms.Button
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LbArcarddoc As System.Windows.Forms.Label
    Friend WithEvents TxtArcarddoc As System.Windows.Forms.TextBox
    Friend WithEvents LbPaydeposit As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtPaydeposit and TxtRecvdeposit are DevExpress CalcEdit controls, so they hold a numeric
    ''' value, which can be entered through a drop-down calculator, instead of a string that would
    ''' need parsing.
    ''' </summary>
    Friend WithEvents TxtPaydeposit As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbRecvdeposit As System.Windows.Forms.Label
    Friend WithEvents TxtRecvdeposit As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtPart As System.Windows.Forms.TextBox
    Friend WithEvents LbPart As System.Windows.Forms.Label
    Friend WithEvents LbDocbranchcode As System.Windows.Forms.Label
    Friend WithEvents TxtDocbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtDocidcard As System.Windows.Forms.TextBox
    Friend WithEvents LbDocidcard As System.Windows.Forms.Label
    Friend WithEvents LbDoccode As System.Windows.Forms.Label
    Friend WithEvents TxtDoccode As System.Windows.Forms.TextBox
    Friend WithEvents LbAccdes As System.Windows.Forms.Label
    Friend WithEvents LbAcccodeh As System.Windows.Forms.Label
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents LbPaytype As System.Windows.Forms.Label
    Friend WithEvents LbAcctype As System.Windows.Forms.Label
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddbook As System.Windows.Forms.Button
    Friend WithEvents LbBookacc As System.Windows.Forms.Label
    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents LbcBookcode As System.Windows.Forms.Label
    Friend WithEvents LbcBookacc As System.Windows.Forms.Label
    Friend WithEvents LbcBookname As System.Windows.Forms.Label
    Friend WithEvents LbcBookdes As System.Windows.Forms.Label
    ''' <summary>
    ''' Power Packs shapes are not ordinary controls; RectangleShape1 is drawn inside
    ''' ShapeContainer1, which is the object actually placed on the form.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape

    '========================================================================= กำหนดสิทธิ์ตัวแปรผู้ใช้ระบบ ========================================================================================================
    Private mCanopen As String = "Y"          '=== สิทธิ์การเปิดแฟ้ม
    ''' <summary>
    ''' The permission flags are strings compared against "Y"/"N" rather than Booleans. Because
    ''' every one defaults to "Y", all actions are permitted until other code overwrites them.
    ''' </summary>
    Private mCanadd As String = "Y"           '=== สิทธิ์การเพิ่มข้อมูล
    Private mCanedit As String = "Y"          '=== สิทธิ์การแก้ไขข้อมูล
    Private mCandelete As String = "Y"        '=== สิทธิ์การลบข้อมูล
    Private mCanprint As String = "Y"         '=== สิทธิ์การพิมพ์รายงาน
    Private mCandesign As String = "Y"        '=== สิทธิ์การออกแบบฟอร์ม
    ''' <summary>
    ''' mFormtext starts as an empty string rather than Nothing, so it can be concatenated or
    ''' compared without a null check.
    ''' </summary>
    Private mFormtext As String = ""
    '========================================================================= กำหนดสิทธิ์ของรูปแบบฟอร์ม =================================================================================================================================
    Private mChkrundoc As String = "N"        '=== กำหนดให้ตัวแปรเป็น Y เมื่อมีการรันรหัสอัตโนมัติ
    ''' <summary>
    ''' Both running-number flags start at "N", meaning neither automatic numbering mode is on when
    ''' the form opens.
    ''' </summary>
    Private mChkruntax As String = "N"        '=== กำหนดให้ตัวแปรเป็น Y เมื่อมีการรันรหัสภาษี
    ''' <summary>
    ''' Unlike the string flags above, mChkLoop is a real Boolean and starts False.
    ''' </summary>
    Dim mChkLoop As Boolean = False           '=== ตัวแปรป้องกันลูป
    ''' <summary>
    ''' The Decimal fields have no initializer, so mCreditmoney and mWaterratemain start at 0. That
    ''' makes any amount comparison against them meaningful even before a room is loaded.
    ''' </summary>
    Dim mCreditmoney As Decimal               '=== ตัวแปรจำนวนเงินค้างชำระ (เน้นหนัก)
    Dim mWaterratemain As Decimal             '=== ตัวแปรเก็บจำนวนเงินประกันของห้อง
    ''' <summary>
    ''' mRoomcode and mRefdoccard have no initializer, so they start as Nothing rather than an empty
    ''' string. Code reading them before assignment must allow for that.
    ''' </summary>
    Dim mRoomcode As String                   '=== ตัวแปรเก็บรหัสห้อง
    Dim mRefdoccard As String                 '=== ตัวแปรเก็บเลขที่เอกสารเก็บบัตร
    '========================================================================= กำหนดสำหรับข้อความ Error ==================================================================================================================================
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The add, edit and delete messages end with a question mark, so they read as yes/no
    ''' confirmation questions. The warning messages below instead end with an exclamation mark.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' The numbered warning strings are separate fields, so each one can be reworded independently
    ''' without touching the others.
    ''' </summary>
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสาร โปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเงินประกันที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียด โปรดตรวจสอบ ! "
    Dim mWarningMsg5 As String = "ไม่มีการป้อนเลขที่ใบเสร็จ โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "ไม่มีการป้อนรหัสบัญชีธนาคาร/เงินสด โปรดตรวจสอบ ! "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' Despite its Chk prefix, mChkDeposit is a message string and not a flag like mChkrundoc or
    ''' mChkruntax.
    ''' </summary>
    Dim mChkDeposit As String = "จำนวนเงินประกันไม่พอจ่าย โปรดตรวจสอบ !"
    '=====================================================================================================================================

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
