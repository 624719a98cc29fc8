' Declares a Windows Forms window for one person record, with lookup fields for name and code, a
' seek button, and fields for title, address, phone, fax, e-mail, website, department, position,
' ID card, nickname, password, a program-user combo, comments, and a picture with open and clear
' buttons. A toolstrip offers save, delete, clear, print, design and exit. Alongside the controls
' it keeps per-form state: Y/N flag strings, the current file path, image buffers and Thai prompt
' texts. The constructor builds the controls, and Dispose releases the designer's component
' container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets event handlers bind to them through Handles clauses,
    ''' and Friend makes them reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents TxtPersonname As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents TxtPersoncode As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents BtnClearImg As System.Windows.Forms.Button
    Friend WithEvents BtnOpenFile As System.Windows.Forms.Button
    Friend WithEvents Personpicture As System.Windows.Forms.PictureBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LbPersontitle As System.Windows.Forms.Label
    Friend WithEvents TxtPersontitle As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersonaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersonaddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersonfax As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersontel As System.Windows.Forms.TextBox
    Friend WithEvents LbPersontel As System.Windows.Forms.Label
    Friend WithEvents LbPersonaddr As System.Windows.Forms.Label
    Friend WithEvents LbPersonfax As System.Windows.Forms.Label
    Friend WithEvents LbPersonwebsite As System.Windows.Forms.Label
    Friend WithEvents TxtPersonwebsite As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersonmail As System.Windows.Forms.TextBox
    Friend WithEvents LbPersonmail As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents LbPassword As System.Windows.Forms.Label
    Friend WithEvents LbPrguser As System.Windows.Forms.Label
    Friend WithEvents LbPositions As System.Windows.Forms.Label
    Friend WithEvents TxtPositions As System.Windows.Forms.TextBox
    Friend WithEvents LbDepart As System.Windows.Forms.Label
    Friend WithEvents TxtDepart As System.Windows.Forms.TextBox
    Friend WithEvents LbPersonidcard As System.Windows.Forms.Label
    Friend WithEvents TxtPersonidcard As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersonnickname As System.Windows.Forms.TextBox
    Friend WithEvents LbPersonnickname As System.Windows.Forms.Label
    Friend WithEvents ComboPrguser As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Flag strings hold "Y" or "N". The six Can flags start as "Y" and mChkrundoc starts as "N",
    ''' so a new form begins with each of these flags in that state until other code changes it.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""
    Private mChkrundoc As String = "N"

    ''' <summary>
    ''' Being typed as Object, mImmages accepts any value and binds member calls late. The byte
    ''' array next to it starts as Nothing until it is assigned.
    ''' </summary>
    Private mImmages As Object
    Private mBitConvert() As Byte

    Private mChkLoop As Boolean = False

    Private mPathfile As String = ""

    ''' <summary>
    ''' Thai prompt texts: an error prefix, confirmations for save, edit and delete, and warnings
    ''' for a missing employee code, a record not found, a duplicate, and a confirmation before
    ''' removing the picture.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนรหัสพนักงาน โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form's Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' container is left alone and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
