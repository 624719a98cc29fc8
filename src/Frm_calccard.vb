' Windows Forms window for a rent-calculation task. It holds toolbar buttons, month, year and
' description inputs, a search button, a print-type check box, a progress bar and two DevExpress
' grids with their columns and in-cell editors. It also keeps per-operation permission flags and
' the Thai prompt and warning texts shown to the user. The constructor builds every control
' through InitializeComponent, and Dispose releases the component container only when the form is
' disposed explicitly rather than finalized.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's disposal run even if releasing the container
        ' throws, so window handles and child controls are still freed.
        Try
            ' disposing is False when reached from the finalizer, where other managed objects must
            ' not be touched; components stays Nothing when no container-tracked component was
            ' created, so the check avoids a null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base Form apply the same managed-versus-finalizer
            ' distinction to its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls with Handles clauses; each field is
    ''' Nothing until InitializeComponent assigns it, so touching one earlier raises a
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtYear As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LbYear As System.Windows.Forms.Label
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Two grids follow, each a GridControl paired with a GridView; the GridColumn fields are
    ''' columns of those views, and the Repository items are in-cell editors (check box, combo box,
    ''' calculator) that columns can use for editing.
    ''' </summary>
    Friend WithEvents GridControldetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Itemsroom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roomcodemoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Acccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpProcesstype As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Paytype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpPaytype As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Price As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpRpPaymoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Payitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roomcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Arcarddoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Dateline As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Doctel As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox7 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpTotalall As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemComboBox6 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RpTotalpaymoney As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpTotalremain As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Meterbeginno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Meterendno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Quan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Amount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpAmount As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totaldepositmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalamount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Reduceitemmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Moneytrade As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Moneytax As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtDes As System.Windows.Forms.TextBox
    Friend WithEvents LbDes As System.Windows.Forms.Label
    Friend WithEvents BtnFinddata As System.Windows.Forms.Button
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalreducemoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ChkPrinttype As System.Windows.Forms.CheckBox
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Totalreserve As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Each permission flag starts as the string "Y", so with no further change every operation is
    ''' allowed; because they are strings, a comparison against "Y" is case-sensitive under the
    ''' default Option Compare Binary.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' mErrorMsg ends with a space after a word meaning "because", so a reason is meant to be
    ''' appended to it rather than shown alone.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการประมวลผลข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนปีที่ชำระโปรดตรวจสอบ !"
    ''' <summary>
    ''' mWarningMsg3 asks whether to recalculate rent for a payment period already calculated,
    ''' noting that rooms already paid will not be recalculated; the neighbouring warnings report
    ''' missing input, a missing payment month or year, data not found and duplicate data.
    ''' </summary>
    Dim mWarningMsg3 As String = "งวดการชำระนี้มีการคำนวณไปแล้ว ต้องการประมวลผลค่าเช่าซ้ำหรือไม่ (แต่จะไม่ประมวลห้องที่มีการรับชำระเงินแล้ว) !!! "
    Dim mProcessMsg As String = "การคำนวนค่าเช่าเสร็จสมบูรณ์ "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before any later constructor code
    ''' or event handler reaches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
