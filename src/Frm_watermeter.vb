' Holds the designer-generated half of a Windows Forms window for entering water meter readings.
' It declares a toolbar, filter inputs for year, month, date and person, and a DevExpress grid
' whose columns carry old and new readings, units, rate and money, each edited through a
' repository editor. It also declares per-form state: "Y"/"N" permission flags, decimal working
' values and Thai user-facing message text. With Option Strict Off, implicit narrowing conversions
' and late binding compile without error, so type mismatches among these string flags and numeric
' fields surface only at run time.
Option Strict Off
Imports System
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.ComponentModel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first here, because every WithEvents control field declared
    ''' below stays Nothing until it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees MyBase.Dispose still runs, and the form's handle is released,
        ' even if disposing the component container throws.
        Try
            ' The container is touched only when disposing is True, meaning Dispose was called
            ' explicitly rather than from the finalizer. The Nothing check covers a form that
            ' holds no container-managed components.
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
    ''' Declaring the toolbar buttons WithEvents lets event handlers elsewhere in the class attach
    ''' through Handles clauses, with no AddHandler calls.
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
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents LbDays As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtDays is a DevExpress DateEdit rather than a plain TextBox, so it yields a date value
    ''' instead of free text.
    ''' </summary>
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtPersonname As System.Windows.Forms.TextBox
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Repository items are in-place editors that grid columns borrow while a cell is edited.
    ''' ButtonEdit items show a button beside the text, and CalcEdit items drop down a calculator
    ''' for numeric entry.
    ''' </summary>
    Friend WithEvents RpStcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtPersoncode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekPersoncode As System.Windows.Forms.Button
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpReduceitemmoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpLocationcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpUscount As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpCost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents BtnSeekWater As System.Windows.Forms.Button
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each GridColumn is one field of the grid rows, covering the contract document, room, old and
    ''' new meter readings, units, water rate, water money and water type.
    ''' </summary>
    Friend WithEvents Arcarddoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roomcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents OldWatermeter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Watermeter As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Watermeterunit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpOldWatermeter As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpWatermeter As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpWatermeterunit As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpArcarddoc As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Rp As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Waterrate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Watermoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpWaterrate As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpWatermoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpRoomcode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' TxtYear is a MaskedTextBox, so the year is typed against an input mask instead of as free
    ''' text.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Watertype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbPersontitle As System.Windows.Forms.Label
    Friend WithEvents TxtPersontitle As System.Windows.Forms.TextBox
    Friend WithEvents BtnAll As Button

    ''' <summary>
    ''' The permission flags are strings compared as "Y"/"N" rather than Booleans. All six start as
    ''' "Y", so every action is allowed until something changes them.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' These two check flags start as "N", the opposite default to the permission flags above.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Decimal fields start at 0 until code assigns them, so any arithmetic done before then works
    ''' with zero.
    ''' </summary>
    Dim mCreditmoney As Decimal
    Dim mWaterratemain As Decimal
    '--------------------------------------------
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "จำนวนเงินไม่เท่ากับจำนวนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียดสัญญาเช่า โปรดตรวจสอบ ! "
    Dim mWarningMsg5 As String = "จำนวนหน่วยผิดพลาด โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "เลขที่ห้องพักซ้ำ โปรดตรวจสอบ !"
    Dim mWarningMsg7 As String = "ไม่สามารถเลือกห้องนี้ได้ โปรดตรวจสอบ !"
    Dim mWarningMsg8 As String = "เลขที่สัญญาซ้ำ โปรดตรวจสอบ !"
    Dim mWarningMsg9 As String = "เลขที่สัญญานี้ ไม่คิดค่าน้ำ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    ''' <summary>
    ''' mMaxmeter is an Integer starting at 0.
    ''' </summary>
    Dim mMaxmeter As Integer = 0
End Class
