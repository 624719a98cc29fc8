' Partial Windows Forms form class that declares the form's controls, its state flags and its
' Thai-language user messages. The fields are mostly DevExpress calc, date and time editors, grid
' view columns with their in-cell editors, and standard labels and buttons. The constructor builds
' the controls through InitializeComponent, and Dispose releases the component container before
' handing off to the base form.
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.SqlClient
Imports System.Management
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports System.Drawing.Bitmap
Imports System.Runtime.Serialization.Formatters.Binary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's disposal run even if releasing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing is True), not
            ' from finalization. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window handle and the child controls, so it must run
            ' on every path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses. The CalcEdit
    ''' fields take numeric totals and percentages, and TimeEdit and DateEdit take time and date
    ''' input.
    ''' </summary>
    Friend WithEvents TxtTotalreducepercent As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalreducepercent As System.Windows.Forms.Label
    Friend WithEvents TxtTotalamount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalamount As System.Windows.Forms.Label
    Friend WithEvents LbTotalinsure As System.Windows.Forms.Label
    Friend WithEvents TxtTotaltax As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotaltax As System.Windows.Forms.Label
    Friend WithEvents TxtTotaltrade As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotaltrade As System.Windows.Forms.Label
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents TxtTaxrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTaxrate As System.Windows.Forms.Label
    Friend WithEvents LbDoctitle As System.Windows.Forms.Label
    Friend WithEvents LbDocname As System.Windows.Forms.Label
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents BtnSeekroomcode As System.Windows.Forms.Button
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDocemail As System.Windows.Forms.Label
    Friend WithEvents LbDocfax As System.Windows.Forms.Label
    Friend WithEvents LbDoctel As System.Windows.Forms.Label
    Friend WithEvents LbDocaddr As System.Windows.Forms.Label
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents LbRoomcode As System.Windows.Forms.Label
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents LbComments As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbRoomname As System.Windows.Forms.Label
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    ''' <summary>
    ''' GridView2 and the GridColumn fields describe one grid layout, with columns named for usage
    ''' count, price sums, reductions, trade and tax money, and account and payment types.
    ''' </summary>
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents Usecount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Sumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitempercent As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are in-cell editors that grid columns share. A button edit gives a cell a
    ''' clickable button, and a calc or combo box item gives typed numeric or list input.
    ''' </summary>
    Friend WithEvents RpReduce As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Priceamount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Moneytrade As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Moneytax As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents RpCartype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Taxcalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Acctype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paytype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpAcccode As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents LbRemaindeposit As System.Windows.Forms.Label
    Friend WithEvents LbRemainreserve As System.Windows.Forms.Label
    Friend WithEvents LbRemaininsure As System.Windows.Forms.Label

    ''' <summary>
    ''' Permission flags are stored as "Y"/"N" strings rather than Booleans, so any comparison must
    ''' use those exact letters. All default to "Y", meaning each action is allowed until something
    ''' changes it.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' These run-status flags use the same "Y"/"N" convention but start at "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    Dim mChkrunTempdoc As String = "N"
    Dim mImmages As Object
    Dim mBitConvert() As Byte
    ''' <summary>
    ''' mChkLoop starts False, as does mChkdoc further down.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    Dim mPathfile As String = ""
    ''' <summary>
    ''' The error prefix ends with an open clause and a trailing space, so a reason text can be
    ''' appended directly after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Each numbered warning names a different missing or conflicting input, such as document
    ''' number, payment month or year, or contract number, so callers pick the message that matches
    ''' the failed check.
    ''' </summary>
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลเลขที่เอกสาร โปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระ โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "งวดการชำระนี้มีการคำนวณไปแล้ว โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "ไม่มีการป้อนเลขที่สัญญา โปรดตรวจสอบ !"
    Dim mWarningMsg5 As String = "เลขที่สัญญามีการรับชำระเงินแล้วในงวดนี้ โปรดตรวจสอบ !"
    Dim mWarningMsg6 As String = "ไม่มีการป้อนรายละเอียดค่าเช่า โปรดตรวจสอบ !"
    ''' <summary>
    ''' Unlike the other warnings, this text is phrased as a yes/no question, so it suits a
    ''' confirmation dialog rather than a plain notice.
    ''' </summary>
    Dim mWarningMsg7 As String = "งวดการชำระนี้ยังไม่มีการประมวลผลต้องการดึงข้อมูล เพื่อประมวลผลหรือไม่ ?"
    Dim mProcessMsg As String = "การคำนวนค่าเช่าเสร็จสมบูรณ์ "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Dim mDeletePicture As String = "ต้องการลบรูปภาพนี้หรือไม่ !"

    Dim mChkdoc As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above stays Nothing until it
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
