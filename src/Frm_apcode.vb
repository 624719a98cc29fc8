' Declares the designer-managed half of a Windows Forms data-entry form: its toolbar buttons, text
' boxes, labels, picture box, tab page, file dialog, image list and timer, plus per-form state
' with starting values. Dispose releases the components container and then always hands off to the
' base form. The constructor runs InitializeComponent first, so the control fields are assigned
' before anything else touches them. The remaining private fields hold permission flags, a
' run-document flag, a loop flag, image and byte buffers, a file path and Thai-language prompt
' texts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally pair makes base disposal run even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched, so the container is released only on an explicit
            ' Dispose; it may also be Nothing if the form never created one.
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
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new object to a
    ''' field moves its handlers to that object.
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
    Friend WithEvents TxtApcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbApcode As System.Windows.Forms.Label
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbApname As System.Windows.Forms.Label
    Friend WithEvents TxtApname As System.Windows.Forms.TextBox
    Friend WithEvents LbApaddr As System.Windows.Forms.Label
    Friend WithEvents TxtApaddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtApaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabApcode As System.Windows.Forms.TabPage
    Friend WithEvents LbApidcard As System.Windows.Forms.Label
    ''' <summary>
    ''' A masked box constrains the birthday entry to the pattern set on the control.
    ''' </summary>
    Friend WithEvents TxtApbirthday As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LbApbirthday As System.Windows.Forms.Label
    Friend WithEvents TxtApwebsite As System.Windows.Forms.TextBox
    Friend WithEvents TxtApemail As System.Windows.Forms.TextBox
    Friend WithEvents LbApwebsite As System.Windows.Forms.Label
    Friend WithEvents LbApemail As System.Windows.Forms.Label
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents LbAptel As System.Windows.Forms.Label
    Friend WithEvents TxtAptel As System.Windows.Forms.TextBox
    Friend WithEvents TxtApfax As System.Windows.Forms.TextBox
    Friend WithEvents TxtAptitle As System.Windows.Forms.TextBox
    Friend WithEvents LbAptitle As System.Windows.Forms.Label
    Friend WithEvents BtnClearImg As System.Windows.Forms.Button
    Friend WithEvents BtnOpenFile As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbApcontactdes2 As System.Windows.Forms.Label
    Friend WithEvents TxtApcontactdes2 As System.Windows.Forms.TextBox
    Friend WithEvents LbApcontacttel2 As System.Windows.Forms.Label
    Friend WithEvents TxtApcontacttel2 As System.Windows.Forms.TextBox
    Friend WithEvents LbApcontactname2 As System.Windows.Forms.Label
    Friend WithEvents TxtApcontactname2 As System.Windows.Forms.TextBox
    Friend WithEvents LbApcontactdes1 As System.Windows.Forms.Label
    Friend WithEvents TxtApcontactdes1 As System.Windows.Forms.TextBox
    Friend WithEvents LbApcontacttel1 As System.Windows.Forms.Label
    Friend WithEvents TxtApcontacttel1 As System.Windows.Forms.TextBox
    Friend WithEvents LbApcontactname1 As System.Windows.Forms.Label
    Friend WithEvents TxtApcontactname1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents ComboApgroupcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbApgroupcode As System.Windows.Forms.Label
    Friend WithEvents TxtApbranchcode As System.Windows.Forms.TextBox
    Friend WithEvents LbApbranchcode As System.Windows.Forms.Label
    Friend WithEvents TxtApidcard As System.Windows.Forms.TextBox
    Friend WithEvents LbApfax As System.Windows.Forms.Label
    Friend WithEvents BtnSmartCard As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerSmartcard As System.Windows.Forms.Timer

    'Limit Users
    Dim mCanopen As String = "Y"
    ''' <summary>
    ''' Permission flags are strings rather than Booleans and all start as "Y", so every action is
    ''' open until something sets them otherwise.
    ''' </summary>
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""

    ''' <summary>
    ''' Starts as "N", the opposite default from the permission flags above.
    ''' </summary>
    Dim mChkrundoc As String = "N"

    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' With no As clause this field is typed Object and starts as Nothing.
    ''' </summary>
    Dim mImmages

    ''' <summary>
    ''' Byte arrays start as Nothing, not empty, so check for Nothing before reading Length.
    ''' </summary>
    Dim mBitConvert() As Byte

    ''' <summary>
    ''' Empty until a path is stored.
    ''' </summary>
    Dim mPathfile As String = ""

    Dim mByte() As Byte

    ''' <summary>
    ''' Ends with a space so any text appended after it reads as a separate phrase.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "

    Dim mWarningMsg As String = "ไม่มีการป้อนรหัส โปรดตรวจสอบ !"

    Dim mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"

    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Controls exist only after InitializeComponent runs; until then every WithEvents field above
    ''' is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
