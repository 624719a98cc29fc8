' Declares a Windows Forms dialog for one room record, with a room code lookup, building, floor,
' room-type and status combo boxes, a price calculator, comments, a picture with open and clear
' buttons, and a toolbar for save, delete, clear, print and design. The form also holds per-action
' permission flags, picture-related fields and fixed Thai message texts. The constructor must run
' InitializeComponent before any control field is used, and Dispose releases the designer's
' component container.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Form disposal even if releasing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose; when disposing is False, other
            ' managed objects may already be finalized and must not be touched.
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
    ''' These WithEvents fields stay Nothing until InitializeComponent creates the controls;
    ''' assigning them attaches any Handles-clause handlers.
    ''' </summary>
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbRoomcode As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcode As System.Windows.Forms.TextBox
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
    ''' <summary>
    ''' A DevExpress CalcEdit holds the price, so it takes a number through a drop-down calculator
    ''' rather than free text.
    ''' </summary>
    Friend WithEvents TxtPrice As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbPrice As System.Windows.Forms.Label
    Friend WithEvents LbRoomtypecode As System.Windows.Forms.Label
    Friend WithEvents BtnClearImg As System.Windows.Forms.Button
    Friend WithEvents BtnOpenFile As System.Windows.Forms.Button
    Friend WithEvents Picture As System.Windows.Forms.PictureBox
    Friend WithEvents ComboRoomstatus As System.Windows.Forms.ComboBox
    Friend WithEvents LbRoomstatus As System.Windows.Forms.Label
    Friend WithEvents ComboRoomtypecode As System.Windows.Forms.ComboBox
    Friend WithEvents LbFloorcode As System.Windows.Forms.Label
    Friend WithEvents LbBuildcode As System.Windows.Forms.Label
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ComboFloorcode As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBuildcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents BtnRefBuildcode As System.Windows.Forms.Button
    Friend WithEvents BtnRefFloorcode As System.Windows.Forms.Button
    Friend WithEvents BtnRefRoomtypecode As System.Windows.Forms.Button
    Friend WithEvents TxtRefdoc As System.Windows.Forms.Label

    ''' <summary>
    ''' Each permission flag is the string "Y", not a Boolean, so every action starts out allowed.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"

    Private mFormtext As String = ""
    Private mImmages As Object
    Private mBitConvert As Byte()
    ''' <summary>
    ''' The loop flag starts False.
    ''' </summary>
    Private mChkLoop As Boolean = False

    Private mPathfile As String = ""
    ''' <summary>
    ''' These are fixed Thai message texts; mErrorMsg ends with a space, so any text added after it
    ''' stays a separate phrase.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Private mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Private mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Private mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private mClearPicMsg As String = "ต้องการลบรูปภาพนี้หรือไม่ ?"
    Private mChkSN As String = "ไม่มีการป้อน Series No."

    ''' <summary>
    ''' InitializeComponent must come first so that every control exists before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
