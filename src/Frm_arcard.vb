Imports System.Data.SqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The label and the CalcEdit below are separate controls. The label's text does not follow the
    ''' editor's value, so changing what the field holds means updating both.
    ''' </summary>
    Friend WithEvents LbContractmin As System.Windows.Forms.Label
    ''' <summary>
    ''' A numeric CalcEdit. Its value is a number, not a date or a span of time.
    ''' </summary>
    Friend WithEvents TxtContractmin As DevExpress.XtraEditors.CalcEdit
    ''' <summary>
    ''' A tab page's number says nothing about what it shows. Which grids and editors it hosts
    ''' depends only on which controls are added to its Controls collection.
    ''' </summary>
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This field has the same name as its type. Inside the class, the bare name GridControl
    ''' resolves to this field, so the grid type has to be written fully qualified, as the
    ''' declaration does. The same holds for GridView on the next line.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Each GridColumn binds to data through its FieldName property, not through the name of this
    ''' field. Renaming the field leaves the binding unchanged, and a column object belongs to the
    ''' Columns collection of only one view.
    ''' </summary>
    Friend WithEvents Acccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdes As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Usecount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Price As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A repository item can serve as the ColumnEdit of more than one column. A change to its mask,
    ''' format or buttons then affects every column that uses it, not just Price.
    ''' </summary>
    Friend WithEvents RpPrice As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Quan As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' RpQuan and RpPrice are distinct objects. A mask or precision set on one does not reach
    ''' columns edited through the other unless both items are changed.
    ''' </summary>
    Friend WithEvents RpQuan As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Sumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Taxcalc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Every grid here pairs its own GridControl with its own GridView. A column object cannot sit
    ''' in two views, so the electric and water grids declare separate column fields even where the
    ''' columns look alike.
    ''' </summary>
    Friend WithEvents GridControlCarddetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewCarddetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ItemsDetail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RoomcodeDetail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Payitem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Dateline As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Daypay As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paydoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalall As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalpaymoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalremain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paystatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlElectric As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewElectric As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ItemsElectric As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RoomcodeElectric As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PayitemElectric As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' These are plain column objects and carry no formula. Any arithmetic linking begin and end
    ''' numbers, Electricunit, Electricratenew and Electricmoney has to be done by code that reads
    ''' or writes the cells.
    ''' </summary>
    Friend WithEvents Electricbeginno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Electricendno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Electricunit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Electricratenew As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Electricmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlWater As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewWater As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ItemsWater As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roomcodewater As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Payitemwater As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The water columns mirror the electric ones but are separate objects. A caption, format or
    ''' width changed on one set is not copied to the other.
    ''' </summary>
    Friend WithEvents Waterbeginno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Waterendno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Waterunit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Waterratenew As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Watermoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GridControlMaintainroom As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewMaintainroom As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' The number in a repository item's name says nothing about which column uses it. That link is
    ''' made only through a column's ColumnEdit property.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' Docno, Days and Times are separate from Docnoinsure, Daysinsure and Docnodeposit further
    ''' down. Each view needs its own column objects, even when the bound fields could share a name.
    ''' </summary>
    Friend WithEvents Docno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Days As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Times As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Maintaindes1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Doccode As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A RepositoryItemComboBox keeps its choices in its Items collection. By default the user can
    ''' type text that is not in that list, so a cell edited through it may hold a value outside the
    ''' listed items.
    ''' </summary>
    Friend WithEvents RepositoryItemComboBox18 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents Doctitle As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox19 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' A RepositoryItemButtonEdit raises ButtonClick when one of its buttons is pressed. Because
    ''' the field is WithEvents, a handler attached with a Handles clause moves to whatever object
    ''' is later assigned to this field.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Maintaindes2 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' RpMenddes is a calculator editor, so any column that uses it through ColumnEdit edits
    ''' numbers rather than free text.
    ''' </summary>
    Friend WithEvents RpMenddes As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Personcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbReserve As System.Windows.Forms.Label
    ''' <summary>
    ''' The Totalinsuremoney, Totalreservemoney and Totaldepositmoney groups each have three
    ''' CalcEdits with one label per editor. CalcEdit.Value is a Decimal. Reading Value instead of
    ''' Text avoids parsing the formatted display string, which can change with culture or mask.
    ''' </summary>
    Friend WithEvents TxtTotalinsuremoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalinsuremoney As System.Windows.Forms.Label
    Friend WithEvents LbTotalpayinsure As System.Windows.Forms.Label
    Friend WithEvents TxtTotalpayinsure As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotalrecvinsure As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalrecvinsure As System.Windows.Forms.Label
    Friend WithEvents TxtTotalreservemoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalreservmoney As System.Windows.Forms.Label
    Friend WithEvents LbTotalpayreserv As System.Windows.Forms.Label
    Friend WithEvents TxtTotalpayreserve As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotalrecvreserve As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalrecvreserv As System.Windows.Forms.Label
    Friend WithEvents TxtTotaldepositmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotaldepositmoney As System.Windows.Forms.Label
    Friend WithEvents LbTotalpaydeposit As System.Windows.Forms.Label
    Friend WithEvents TxtTotalpaydeposit As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTotalrecvdeposit As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotalrecvdeposit As System.Windows.Forms.Label
    ''' <summary>
    ''' A WinForms ComboBox reports SelectedIndex -1 and SelectedItem Nothing when no entry is
    ''' chosen. Each of the three taxcalc combos must be checked for that case before its selection
    ''' is used.
    ''' </summary>
    Friend WithEvents ComboRenttaxcalc As System.Windows.Forms.ComboBox
    Friend WithEvents LbRenttaxcalc As System.Windows.Forms.Label
    Friend WithEvents ComboWatertaxcalc As System.Windows.Forms.ComboBox
    Friend WithEvents LbWatertaxcalc As System.Windows.Forms.Label
    Friend WithEvents ComboElectrictaxcalc As System.Windows.Forms.ComboBox
    Friend WithEvents LbElectrictaxcalc As System.Windows.Forms.Label
    ''' <summary>
    ''' Calccarddoc and Payreserve are grid columns like the others. Their editor and data field
    ''' come only from their own properties, not from the nearby combo boxes or CalcEdits.
    ''' </summary>
    Friend WithEvents Calccarddoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Payreserve As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' The insure and deposit grids declare matching column sets that differ only by suffix. An
    ''' edit to the columns of one grid is not carried over to the other.
    ''' </summary>
    Friend WithEvents GridControlInsure As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewInsure As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Daysinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docnoinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Partinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Acccodeinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdesinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Recvinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Payinsure As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridControlDeposit As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewDeposit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Daysdeposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Docnodeposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Partdeposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Acccodedeposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Accdesdeposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Recvdeposit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paydeposit As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' These three date editors are separate objects. Setting the format on one does not change the
    ''' others.
    ''' </summary>
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemDateEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' Labels cannot be edited by the user, so LbStatus and LbChkstatus show only what code assigns
    ''' to their Text.
    ''' </summary>
    Friend WithEvents LbStatus As System.Windows.Forms.Label
    Friend WithEvents LbChkstatus As System.Windows.Forms.Label
    ''' <summary>
    ''' The year is a plain TextBox, while the month is a ComboBox. Any text can be typed here, so
    ''' the year has to be parsed and range-checked before use.
    ''' </summary>
    Friend WithEvents TxtYear As System.Windows.Forms.TextBox

    ' For Check Permission
    ''' <summary>
    ''' Typed Object, so its contents must be cast before any typed use.
    ''' </summary>
    Dim mImmages As Object
    ''' <summary>
    ''' The array is Nothing until assigned, so reading its Length before that throws.
    ''' </summary>
    Dim mBitConvert As Byte()
    ''' <summary>
    ''' A class-level Dim is Private, and this String starts as Nothing. In VB the = operator treats
    ''' Nothing as equal to an empty string, while calling mRefdoc.Equals on Nothing throws, so
    ''' comparisons should use = or String.IsNullOrEmpty.
    ''' </summary>
    Dim mRefdoc As String

End Class
