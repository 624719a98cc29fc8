' Stand-in for DevExpress XtraGrid (DevExpress.XtraGrid.dll): GridControl, GridView, GridColumn,
' column summaries and the cell-value event that the screens use.
' GridControl hosts a DataGridView that shows its MainView's rows; the GridView binds the control's
' DataSource (DataTable, DataView, BindingSource), shows the visible columns by FieldName with their
' Caption and the editor of their ColumnEdit, and reads and writes the rows by row handle (the row's
' index in the bound view). Summaries (Sum, Count) show in a footer line. Appearance and Options*
' settings are plain holders, except the few that change what a user can do (AllowEdit, AllowSort).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView
        Friend ReadOnly Footer As New Label
        Private mMainView As BaseView
        Private mDataSource As Object

        Public Sub New()
            With Grid
                .Dock = DockStyle.Fill
                .AutoGenerateColumns = False
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .EditMode = DataGridViewEditMode.EditOnKeystroke
                .BackgroundColor = SystemColors.Window
            End With
            Footer.Dock = DockStyle.Bottom
            Footer.Height = 20
            Footer.TextAlign = ContentAlignment.MiddleRight
            Footer.BorderStyle = BorderStyle.FixedSingle
            Footer.Visible = False
            Controls.Add(Grid)
            Controls.Add(Footer)
        End Sub

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public ReadOnly Property ViewCollection As New List(Of BaseView)

        Public Property MainView As BaseView
            Get
                Return mMainView
            End Get
            Set(ByVal value As BaseView)
                mMainView = value
                If value IsNot Nothing Then value.GridControl = Me
            End Set
        End Property

        ''' <summary>The rows that the MainView shows: a DataTable, a DataView or a BindingSource.</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                Dim view As GridView = TryCast(mMainView, GridView)
                If view IsNot Nothing Then view.Bind()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A total of a column (Sum or Count over the view's rows).</summary>
    Public Class GridSummaryItem
        Friend Column As GridColumn

        Public Sub New()
            Me.New(SummaryItemType.None, "", "")
        End Sub
        Public Sub New(ByVal summaryType As SummaryItemType)
            Me.New(summaryType, "", "")
        End Sub
        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            Me.SummaryType = summaryType
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub

        Public Property SummaryType As SummaryItemType
        Public Property FieldName As String
        Public Property DisplayFormat As String

        ''' <summary>The total over the rows that the view holds now.</summary>
        Public ReadOnly Property SummaryValue As Object
            Get
                If Column IsNot Nothing AndAlso Column.View IsNot Nothing Then Return Column.View.ComputeSummary(Me)
                If SummaryType = SummaryItemType.Sum OrElse SummaryType = SummaryItemType.Count Then Return 0D
                Return Nothing
            End Get
        End Property

        Friend Function GetDisplayText() As String
            Dim v As Object = SummaryValue
            If String.IsNullOrEmpty(DisplayFormat) Then
                If Column IsNot Nothing AndAlso SummaryType = SummaryItemType.Sum Then Return Column.DisplayFormat.GetDisplayText(v)
                Return Convert.ToString(v)
            End If
            Return New FormatInfo With {.FormatType = FormatType.Numeric, .FormatString = DisplayFormat}.GetDisplayText(v)
        End Function
    End Class

    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal summaryType As SummaryItemType)
            MyBase.New(summaryType)
        End Sub
        Public Sub New(ByVal summaryType As SummaryItemType, ByVal fieldName As String, ByVal displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    ''' <summary>A text cell with a button at its right end; pressing it raises the column's
    ''' ButtonEdit ButtonClick.</summary>
    Friend Class ButtonEditCell
        Inherits DataGridViewTextBoxCell
        Friend Const ButtonWidth As Integer = 18

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle,
                                      ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object,
                                      ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle,
                                      ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            ' Only one ellipsis button is drawn here, whatever the editor's Buttons collection
            ' holds, while the real ButtonEdit draws each button in that collection.
            Dim r As New Rectangle(cellBounds.Right - ButtonWidth - 1, cellBounds.Top + 1, ButtonWidth, cellBounds.Height - 3)
            If r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub
            ControlPaint.DrawButton(graphics, r, ButtonState.Normal)
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                graphics.DrawString("...", cellStyle.Font, SystemBrushes.ControlText, r, sf)
            End Using
        End Sub

        Public Overrides Sub PositionEditingControl(ByVal setLocation As Boolean, ByVal setSize As Boolean, ByVal cellBounds As Rectangle,
                                                    ByVal cellClip As Rectangle, ByVal cellStyle As DataGridViewCellStyle,
                                                    ByVal singleVerticalBorderAdded As Boolean, ByVal singleHorizontalBorderAdded As Boolean,
                                                    ByVal isFirstDisplayedColumn As Boolean, ByVal isFirstDisplayedRow As Boolean)
            ' The text box leaves the button free.
            cellBounds.Width = Math.Max(1, cellBounds.Width - ButtonWidth - 1)
            cellClip.Width = Math.Max(1, Math.Min(cellClip.Width, cellBounds.Width))
            MyBase.PositionEditingControl(setLocation, setSize, cellBounds, cellClip, cellStyle, singleVerticalBorderAdded,
                                          singleHorizontalBorderAdded, isFirstDisplayedColumn, isFirstDisplayedRow)
        End Sub
    End Class

    ''' <summary>A cell drawn as a check box, ticked when the field holds the CheckEdit's
    ''' ValueChecked.</summary>
    Friend Class CheckEditCell
        Inherits DataGridViewTextBoxCell

        Friend Shared Function IsChecked(ByVal value As Object, ByVal check As RepositoryItemCheckEdit) As Boolean
            Return String.Equals(Convert.ToString(value), Convert.ToString(check.ValueChecked))
        End Function

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle,
                                      ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object,
                                      ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle,
                                      ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, "", errorText, cellStyle, advancedBorderStyle,
                         paintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim column As GridColumn = TryCast(OwningColumn.Tag, GridColumn)
            Dim check As RepositoryItemCheckEdit = If(column Is Nothing, Nothing, TryCast(column.ColumnEdit, RepositoryItemCheckEdit))
            If check Is Nothing Then Exit Sub
            Dim size As Integer = Math.Min(13, cellBounds.Height - 4)
            If size <= 0 Then Exit Sub
            Dim r As New Rectangle(cellBounds.Left + (cellBounds.Width - size) \ 2, cellBounds.Top + (cellBounds.Height - size) \ 2, size, size)
            ControlPaint.DrawCheckBox(graphics, r, If(IsChecked(value, check), ButtonState.Checked Or ButtonState.Flat, ButtonState.Normal Or ButtonState.Flat))
        End Sub
    End Class

    ''' <summary>A text cell edited in a drop-down list of the column's ComboBox Items.</summary>
    Friend Class ComboEditCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property EditType As Type
            Get
                Return GetType(ComboEditingControl)
            End Get
        End Property

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object,
                                                      ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            Dim box As ComboEditingControl = TryCast(DataGridView.EditingControl, ComboEditingControl)
            If box Is Nothing Then Exit Sub
            box.Loading = True
            box.ApplyCellStyleToEditingControl(dataGridViewCellStyle)
            box.Items.Clear()
            Dim column As GridColumn = TryCast(OwningColumn.Tag, GridColumn)
            Dim item As RepositoryItemComboBox = If(column Is Nothing, Nothing, TryCast(column.ColumnEdit, RepositoryItemComboBox))
            If item IsNot Nothing Then
                box.Items.AddRange(item.Items.ToArray())
                box.TypingAllowed = (item.TextEditStyle = XtraEditors.Controls.TextEditStyles.Standard)
            End If
            box.Text = Convert.ToString(initialFormattedValue)
            box.EditingControlValueChanged = False
            box.Loading = False
        End Sub
    End Class

    Friend Class ComboEditingControl
        Inherits ComboBox
        Implements IDataGridViewEditingControl
        Friend TypingAllowed As Boolean = True
        Friend Loading As Boolean

        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = Convert.ToString(value)
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.Default
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = dataGridViewCellStyle.Font
        End Sub

        Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.Left, Keys.Right
                    Return DroppedDown OrElse (keyData And Keys.KeyCode) = Keys.Left OrElse (keyData And Keys.KeyCode) = Keys.Right
            End Select
            Return Not dataGridViewWantsInputKey
        End Function

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return Text
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Loading Then Exit Sub
            EditingControlValueChanged = True
            If EditingControlDataGridView IsNot Nothing Then EditingControlDataGridView.NotifyCurrentCellDirty(True)
        End Sub

        Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            ' A choice from the list counts at once, as in the editor it stands for.
            EditingControlValueChanged = True
            If SelectedItem IsNot Nothing Then Text = Convert.ToString(SelectedItem)
            If EditingControlDataGridView IsNot Nothing Then EditingControlDataGridView.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not TypingAllowed AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property AllowAutoFilter As Boolean = True
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits Collection(Of GridColumnSummaryItem)
        Private ReadOnly mColumn As GridColumn

        Friend Sub New(ByVal column As GridColumn)
            mColumn = column
        End Sub

        Public Sub AddRange(ByVal items As GridSummaryItem())
            For Each item As GridSummaryItem In items
                Add(DirectCast(item, GridColumnSummaryItem))
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumnSummaryItem)
            item.Column = mColumn
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class GridColumn
        Friend View As GridView
        Private mCaption As String = ""
        Private mFieldName As String = ""
        Private mWidth As Integer = 75
        Private mVisibleIndex As Integer = -1
        Private mColumnEdit As RepositoryItem

        Public Sub New()
            Summary = New GridColumnSummaryItemCollection(Me)
        End Sub

        Public Property Name As String = ""
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property Summary As GridColumnSummaryItemCollection

        ''' <summary>The column's first summary item.</summary>
        Public ReadOnly Property SummaryItem As GridColumnSummaryItem
            Get
                If Summary.Count = 0 Then Summary.Add(New GridColumnSummaryItem())
                Return Summary(0)
            End Get
        End Property

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(ByVal value As String)
                mCaption = value
                If View IsNot Nothing Then View.UpdateHeader(Me)
            End Set
        End Property

        Public Property FieldName As String
            Get
                Return mFieldName
            End Get
            Set(ByVal value As String)
                mFieldName = value
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(ByVal value As Integer)
                mWidth = value
                If View IsNot Nothing Then View.UpdateHeader(Me)
            End Set
        End Property

        Public Property ColumnEdit As RepositoryItem
            Get
                Return mColumnEdit
            End Get
            Set(ByVal value As RepositoryItem)
                mColumnEdit = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisibleIndex >= 0
            End Get
            Set(ByVal value As Boolean)
                If value = Visible Then Exit Property
                If value Then
                    mVisibleIndex = 0
                    If View IsNot Nothing Then mVisibleIndex = View.Columns.Max(Function(c) c.VisibleIndex) + 1
                Else
                    mVisibleIndex = -1
                End If
                Changed()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return mVisibleIndex
            End Get
            Set(ByVal value As Integer)
                mVisibleIndex = Math.Max(-1, value)
                Changed()
            End Set
        End Property

        Friend Function GetCaption() As String
            Return If(String.IsNullOrEmpty(mCaption), mFieldName, mCaption)
        End Function

        Private Sub Changed()
            If View IsNot Nothing Then View.RebuildColumns()
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly mView As GridView

        Friend Sub New(ByVal view As GridView)
            mView = view
        End Sub

        Public Sub AddRange(ByVal columns As GridColumn())
            For Each column As GridColumn In columns
                Add(column)
            Next
        End Sub

        ''' <summary>The column bound to a field, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                For Each column As GridColumn In Me
                    If String.Equals(column.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return column
                Next
                Return Nothing
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = mView
            MyBase.InsertItem(index, item)
            mView.RebuildColumns()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            mView.RebuildColumns()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each column As GridColumn In Me
                column.View = Nothing
            Next
            MyBase.ClearItems()
            mView.RebuildColumns()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)

    Public MustInherit Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private mGridControl As Global.DevExpress.XtraGrid.GridControl

        Public Property Name As String = ""
        Public Property PaintStyleName As String = ""

        Public Property GridControl As Global.DevExpress.XtraGrid.GridControl
            Get
                Return mGridControl
            End Get
            Set(ByVal value As Global.DevExpress.XtraGrid.GridControl)
                If value Is mGridControl Then Exit Property
                mGridControl = value
                OnGridControlChanged()
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        Protected MustOverride Sub OnGridControlChanged()

        Public Sub Focus()
            If mGridControl IsNot Nothing Then mGridControl.Grid.Focus()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Class GridViewAppearances
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject
        Public ReadOnly Property ColumnFilterButtonActive As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property FilterCloseButton As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property FixedLine As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupButton As New AppearanceObject
        Public ReadOnly Property GroupFooter As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property HideSelectionRow As New AppearanceObject
        Public ReadOnly Property HorzLine As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property RowSeparator As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property VertLine As New AppearanceObject
    End Class

    Public Class GridOptionsView
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ColumnAutoWidth As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
    End Class

    Public Class GridOptionsBehavior
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    Public Class GridOptionsNavigation
        Public Property AutoFocusNewRow As Boolean
    End Class

    ''' <summary>The rows of the GridControl's DataSource, addressed by row handle (the row's index
    ''' in the bound view), shown in the control's DataGridView.</summary>
    Public Class GridView
        Inherits BaseView
        Private Const InvalidRowHandle As Integer = -2147483648
        Private mGrid As DataGridView
        Private mList As IList
        Private mFocused As Integer = InvalidRowHandle
        Private mInit As Boolean
        Private mSyncing As Boolean
        Private mSetting As Boolean
        Private mEditValue As Object
        Private mEditCell As New Point(-1, -1)

        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation

        Public Overrides Sub BeginInit()
            mInit = True
        End Sub

        Public Overrides Sub EndInit()
            mInit = False
            RebuildColumns()
        End Sub

#Region "Rows"
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(mList Is Nothing, 0, mList.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                Dim count As Integer = RowCount
                If count = 0 Then Return InvalidRowHandle
                If mFocused < 0 Then mFocused = 0
                If mFocused >= count Then mFocused = count - 1
                Return mFocused
            End Get
            Set(ByVal value As Integer)
                PostEdit()
                mFocused = value
                SyncGridToFocus()
            End Set
        End Property

        Public Sub MoveFirst()
            If RowCount > 0 Then FocusedRowHandle = 0
        End Sub

        Public Sub MoveNext()
            If RowCount > 0 AndAlso FocusedRowHandle < RowCount - 1 Then FocusedRowHandle = FocusedRowHandle + 1
        End Sub

        Public Sub MoveLast()
            If RowCount > 0 Then FocusedRowHandle = RowCount - 1
        End Sub

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn) As Object
            If column Is Nothing Then Return Nothing
            Return GetRowCellValue(rowHandle, column.FieldName)
        End Function

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim row As DataRowView = RowAt(rowHandle)
            If row Is Nothing OrElse fieldName Is Nothing OrElse Not row.Row.Table.Columns.Contains(fieldName) Then Return Nothing
            Return row.Row(fieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, fieldName)
        End Function

        ''' <summary>Writes a cell of the bound row and raises CellValueChanged.</summary>
        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal column As GridColumn, ByVal value As Object)
            If column Is Nothing Then Exit Sub
            SetCell(rowHandle, column.FieldName, column, value)
        End Sub

        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            SetCell(rowHandle, fieldName, Columns(fieldName), value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal column As GridColumn, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Sub SetFocusedRowCellValue(ByVal fieldName As String, ByVal value As Object)
            SetRowCellValue(FocusedRowHandle, fieldName, value)
        End Sub

        Private Sub SetCell(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal column As GridColumn, ByVal value As Object)
            Dim row As DataRowView = RowAt(rowHandle)
            If row Is Nothing OrElse fieldName Is Nothing OrElse Not row.Row.Table.Columns.Contains(fieldName) Then Exit Sub
            mSetting = True
            Try
                row.Row(fieldName) = If(value Is Nothing, DBNull.Value, value)
            Finally
                mSetting = False
            End Try
            If mGrid IsNot Nothing AndAlso rowHandle < mGrid.Rows.Count Then mGrid.InvalidateRow(rowHandle)
            If column IsNot Nothing Then RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, column, value))
        End Sub

        Public Function GetFocusedDataRow() As DataRow
            Dim row As DataRowView = RowAt(FocusedRowHandle)
            Return If(row Is Nothing, Nothing, row.Row)
        End Function

        ''' <summary>Adds a row to the bound table and focuses it.</summary>
        Public Sub AddNewRow()
            Dim table As DataTable = TableOf(mList)
            If table Is Nothing Then Exit Sub
            PostEdit()
            ' Here the row goes straight into the bound DataTable and gets an ordinary row handle,
            ' and only sources that are a DataView, a DataTable or a BindingSource over a DataView
            ' get one. The real view adds into its new item row instead, focused under
            ' GridControl.NewItemRowHandle.
            Dim newRow As DataRow = table.NewRow()
            table.Rows.Add(newRow)
            For i As Integer = RowCount - 1 To 0 Step -1
                If RowAt(i).Row Is newRow Then
                    FocusedRowHandle = i
                    Exit For
                End If
            Next
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            Dim row As DataRowView = RowAt(rowHandle)
            If row Is Nothing Then Exit Sub
            PostEdit()
            row.Row.EndEdit()
            row.Row.Delete()
            SyncGridToFocus()
        End Sub

        ''' <summary>
        ''' Here only the focused row is deleted. The real view deletes every selected row when
        ''' multiple selection is on, and the focused row otherwise.
        ''' </summary>
        Public Sub DeleteSelectedRows()
            DeleteRow(FocusedRowHandle)
        End Sub

        Public Sub UpdateTotalSummary()
            UpdateFooter()
        End Sub

        Private Function RowAt(ByVal rowHandle As Integer) As DataRowView
            If mList Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= mList.Count Then Return Nothing
            ' Only DataRowView items give a row here, so a list of plain objects reads as Nothing
            ' in every cell and ignores every write. XtraGrid reads and writes the properties of
            ' any object in an IList.
            Return TryCast(mList(rowHandle), DataRowView)
        End Function

        Private Shared Function TableOf(ByVal list As Object) As DataTable
            If TypeOf list Is BindingSource Then list = DirectCast(list, BindingSource).List
            If TypeOf list Is DataView Then Return DirectCast(list, DataView).Table
            Return Nothing
        End Function

        ''' <summary>Sends a value being typed in a cell to its row, as moving the focus does.</summary>
        Private Sub PostEdit()
            If mGrid IsNot Nothing AndAlso mGrid.IsCurrentCellInEditMode Then mGrid.EndEdit()
        End Sub

        Friend Function ComputeSummary(ByVal item As GridSummaryItem) As Object
            ' Min, Max and Average give Nothing in this stub, as does every type other than Count
            ' and Sum, while the real view computes Min, Max and Average over the rows.
            Select Case item.SummaryType
                Case SummaryItemType.Count
                    Return RowCount
                Case SummaryItemType.Sum
                    Dim field As String = If(String.IsNullOrEmpty(item.FieldName), item.Column.FieldName, item.FieldName)
                    Dim total As Decimal = 0D
                    For i As Integer = 0 To RowCount - 1
                        Dim v As Object = GetRowCellValue(i, field)
                        If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then total += CDec(v)
                    Next
                    Return total
            End Select
            Return Nothing
        End Function
#End Region

#Region "Display"
        ''' <summary>Takes the rows of the control's DataSource.</summary>
        Friend Sub Bind()
            If TypeOf mList Is IBindingList Then RemoveHandler DirectCast(mList, IBindingList).ListChanged, AddressOf List_ListChanged
            Dim source As Object = If(GridControl Is Nothing, Nothing, GridControl.DataSource)
            If TypeOf source Is DataTable Then source = DirectCast(source, DataTable).DefaultView
            mList = TryCast(source, IList)
            If TypeOf mList Is IBindingList Then AddHandler DirectCast(mList, IBindingList).ListChanged, AddressOf List_ListChanged
            If OptionsBehavior.AutoPopulateColumns AndAlso Columns.Count = 0 AndAlso TypeOf mList Is ITypedList Then
                Dim i As Integer = 0
                For Each p As PropertyDescriptor In DirectCast(mList, ITypedList).GetItemProperties(Nothing)
                    Columns.Add(New GridColumn With {.Name = "col" & p.Name, .FieldName = p.Name, .VisibleIndex = i})
                    i += 1
                Next
            End If
            mFocused = If(RowCount > 0, 0, InvalidRowHandle)
            RebuildColumns()
            UpdateFooter()
        End Sub

        ''' <summary>Makes the DataGridView's columns from the visible columns, in VisibleIndex order.</summary>
        Friend Sub RebuildColumns()
            If mGrid Is Nothing OrElse mInit Then Exit Sub
            mSyncing = True
            Try
                mGrid.DataSource = Nothing
                mGrid.Columns.Clear()
                mGrid.RowHeadersVisible = OptionsView.ShowIndicator
                mGrid.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                For Each column As GridColumn In Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex)
                    mGrid.Columns.Add(MakeColumn(column))
                Next
                If mList IsNot Nothing Then mGrid.DataSource = mList
            Finally
                mSyncing = False
            End Try
            SyncGridToFocus()
            UpdateFooter()
        End Sub

        Private Function MakeColumn(ByVal column As GridColumn) As DataGridViewColumn
            Dim edit As RepositoryItem = column.ColumnEdit
            Dim dc As DataGridViewColumn
            If TypeOf edit Is RepositoryItemCheckEdit Then
                dc = New DataGridViewColumn(New CheckEditCell)
            ElseIf TypeOf edit Is RepositoryItemComboBox Then
                dc = New DataGridViewColumn(New ComboEditCell)
            ElseIf TypeOf edit Is RepositoryItemButtonEdit AndAlso Not TypeOf edit Is RepositoryItemPopupBase Then
                dc = New DataGridViewColumn(New ButtonEditCell)
            Else
                dc = New DataGridViewTextBoxColumn
            End If
            dc.Name = column.Name
            dc.DataPropertyName = column.FieldName
            dc.HeaderText = column.GetCaption()
            dc.Width = column.Width
            dc.FillWeight = Math.Max(1, column.Width)
            dc.Tag = column
            ' A check box is never typed into; a click toggles it (see Grid_CellMouseClick).
            dc.ReadOnly = Not CanEdit(column) OrElse TypeOf edit Is RepositoryItemCheckEdit
            dc.SortMode = If(column.OptionsColumn.AllowSort = DefaultBoolean.False, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
            Dim fmt As FormatInfo = column.DisplayFormat
            If String.IsNullOrEmpty(fmt.FormatString) AndAlso TypeOf edit Is RepositoryItemTextEdit Then fmt = DirectCast(edit, RepositoryItemTextEdit).DisplayFormat
            ' Composite format strings such as "{0:n2}" are dropped here, so those cells show
            ' unformatted values. The real FormatInfo accepts both composite and plain format
            ' strings.
            If fmt.FormatType <> FormatType.None AndAlso Not String.IsNullOrEmpty(fmt.FormatString) AndAlso Not fmt.FormatString.Contains("{") Then
                dc.DefaultCellStyle.Format = fmt.FormatString
            End If
            If column.AppearanceCell.Options.UseTextOptions AndAlso column.AppearanceCell.TextOptions.HAlignment = HorzAlignment.Far _
                    OrElse TypeOf edit Is RepositoryItemCalcEdit Then
                dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            Return dc
        End Function

        Private Shared Function CanEdit(ByVal column As GridColumn) As Boolean
            Return column.OptionsColumn.AllowEdit AndAlso column.OptionsColumn.AllowFocus AndAlso
                   Not (column.ColumnEdit IsNot Nothing AndAlso column.ColumnEdit.ReadOnly)
        End Function

        ''' <summary>Writes the CheckEdit's other value (ValueChecked or ValueUnchecked) into the cell.</summary>
        Private Sub ToggleCheck(ByVal rowHandle As Integer, ByVal column As GridColumn)
            Dim check As RepositoryItemCheckEdit = DirectCast(column.ColumnEdit, RepositoryItemCheckEdit)
            Dim ticked As Boolean = CheckEditCell.IsChecked(GetRowCellValue(rowHandle, column), check)
            SetRowCellValue(rowHandle, column, If(ticked, check.ValueUnchecked, check.ValueChecked))
        End Sub

        Friend Sub UpdateHeader(ByVal column As GridColumn)
            If mGrid Is Nothing Then Exit Sub
            For Each dc As DataGridViewColumn In mGrid.Columns
                If dc.Tag Is column Then
                    dc.HeaderText = column.GetCaption()
                    dc.Width = column.Width
                    dc.FillWeight = Math.Max(1, column.Width)
                End If
            Next
        End Sub

        ''' <summary>Shows the column totals in the footer line.</summary>
        Private Sub UpdateFooter()
            ' All column summaries are joined into one right-aligned label, each prefixed with its
            ' column's caption, and the label is shown whenever any summary item has a type. The
            ' real view shows each summary in the footer cell under its own column, and only when
            ' OptionsView.ShowFooter is on; this stub has no ShowFooter.
            If GridControl Is Nothing Then Exit Sub
            Dim parts As New List(Of String)
            For Each column As GridColumn In Columns
                For Each item As GridColumnSummaryItem In column.Summary
                    If item.SummaryType <> SummaryItemType.None Then parts.Add(column.GetCaption() & ": " & item.GetDisplayText())
                Next
            Next
            GridControl.Footer.Text = String.Join("     ", parts)
            GridControl.Footer.Visible = parts.Count > 0
        End Sub

        ''' <summary>Puts the DataGridView's current cell on the focused row.</summary>
        Private Sub SyncGridToFocus()
            If mGrid Is Nothing OrElse mSyncing Then Exit Sub
            Dim handle As Integer = FocusedRowHandle
            If handle < 0 OrElse handle >= mGrid.Rows.Count OrElse mGrid.Columns.Count = 0 Then Exit Sub
            If mGrid.CurrentCell IsNot Nothing AndAlso mGrid.CurrentCell.RowIndex = handle Then Exit Sub
            Dim col As Integer = If(mGrid.CurrentCell IsNot Nothing, mGrid.CurrentCell.ColumnIndex, 0)
            mSyncing = True
            Try
                mGrid.CurrentCell = mGrid.Rows(handle).Cells(col)
            Catch ex As InvalidOperationException
                ' The grid is busy with its own change; the focus stays where the view keeps it.
            Finally
                mSyncing = False
            End Try
        End Sub

        Private Function ColumnAt(ByVal index As Integer) As GridColumn
            If mGrid Is Nothing OrElse index < 0 OrElse index >= mGrid.Columns.Count Then Return Nothing
            Return TryCast(mGrid.Columns(index).Tag, GridColumn)
        End Function
#End Region

#Region "Grid events"
        Protected Overrides Sub OnGridControlChanged()
            If mGrid IsNot Nothing OrElse GridControl Is Nothing Then Exit Sub
            mGrid = GridControl.Grid
            AddHandler mGrid.CellBeginEdit, AddressOf Grid_CellBeginEdit
            AddHandler mGrid.CellValueChanged, AddressOf Grid_CellValueChanged
            AddHandler mGrid.CurrentCellChanged, AddressOf Grid_CurrentCellChanged
            AddHandler mGrid.CellMouseDown, AddressOf Grid_CellMouseDown
            AddHandler mGrid.CellMouseClick, AddressOf Grid_CellMouseClick
            AddHandler mGrid.DataError, AddressOf Grid_DataError
            AddHandler mGrid.EditingControlShowing, AddressOf Grid_EditingControlShowing
            AddHandler mGrid.DataBindingComplete, AddressOf Grid_Resync
            AddHandler mGrid.VisibleChanged, AddressOf Grid_Resync
            AddHandler mGrid.KeyDown, AddressOf Grid_KeyDown
            AddHandler mGrid.Click, AddressOf Grid_Click
            AddHandler mGrid.DoubleClick, AddressOf Grid_DoubleClick
            AddHandler GridControl.Enter, AddressOf Control_Enter
            AddHandler GridControl.Leave, AddressOf Control_Leave
            Bind()
        End Sub

        Private Sub List_ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            UpdateFooter()
        End Sub

        Private Sub Grid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            mEditCell = New Point(e.ColumnIndex, e.RowIndex)
            mEditValue = GetRowCellValue(e.RowIndex, ColumnAt(e.ColumnIndex))
        End Sub

        ''' <summary>A value the user changed in a cell raises CellValueChanged; a cell left with
        ''' the value it had does not.</summary>
        Private Sub Grid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If mSetting OrElse mSyncing OrElse e.RowIndex < 0 Then Exit Sub
            Dim column As GridColumn = ColumnAt(e.ColumnIndex)
            If column Is Nothing Then Exit Sub
            Dim value As Object = GetRowCellValue(e.RowIndex, column)
            If mEditCell = New Point(e.ColumnIndex, e.RowIndex) AndAlso Object.Equals(value, mEditValue) Then Exit Sub
            mEditValue = value
            mFocused = e.RowIndex
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(e.RowIndex, column, value))
        End Sub

        Private Sub Grid_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            If mSyncing OrElse mGrid.CurrentCell Is Nothing OrElse Not mGrid.ContainsFocus Then Exit Sub
            mFocused = mGrid.CurrentCell.RowIndex
        End Sub

        Private Sub Grid_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex >= 0 Then mFocused = e.RowIndex
        End Sub

        ''' <summary>A click on a cell's button raises ButtonClick; a click elsewhere in an editable
        ''' cell opens its editor.</summary>
        Private Sub Grid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.Button <> MouseButtons.Left Then Exit Sub
            Dim column As GridColumn = ColumnAt(e.ColumnIndex)
            Dim buttonEdit As RepositoryItemButtonEdit = If(column Is Nothing, Nothing, TryCast(column.ColumnEdit, RepositoryItemButtonEdit))
            Dim cell As DataGridViewCell = mGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If TypeOf cell Is ButtonEditCell AndAlso e.X >= mGrid.Columns(e.ColumnIndex).Width - ButtonEditCell.ButtonWidth - 2 Then
                FocusedRowHandle = e.RowIndex
                buttonEdit.PerformClick(buttonEdit, Nothing)
                Exit Sub
            End If
            If TypeOf cell Is CheckEditCell Then
                If CanEdit(column) Then ToggleCheck(e.RowIndex, column)
                Exit Sub
            End If
            If Not cell.ReadOnly AndAlso Not mGrid.IsCurrentCellInEditMode AndAlso mGrid.CurrentCell Is cell Then mGrid.BeginEdit(True)
        End Sub

        Private Sub Grid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            ' A value the cell cannot show, or typed text its field cannot take: the row keeps its value.
            e.ThrowException = False
        End Sub

        Private Sub Grid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
            RemoveHandler e.Control.KeyDown, AddressOf Editor_KeyDown
            AddHandler e.Control.KeyDown, AddressOf Editor_KeyDown
            Dim box As TextBox = TryCast(e.Control, TextBox)
            If box Is Nothing Then Exit Sub
            RemoveHandler box.KeyPress, AddressOf Editor_NumericKeyPress
            Dim column As GridColumn = ColumnAt(mGrid.CurrentCell.ColumnIndex)
            Dim edit As RepositoryItemTextEdit = If(column Is Nothing, Nothing, TryCast(column.ColumnEdit, RepositoryItemTextEdit))
            box.CharacterCasing = If(edit Is Nothing, CharacterCasing.Normal, edit.CharacterCasing)
            box.MaxLength = If(edit Is Nothing OrElse edit.MaxLength <= 0, 32767, edit.MaxLength)
            If TypeOf edit Is RepositoryItemCalcEdit Then AddHandler box.KeyPress, AddressOf Editor_NumericKeyPress
        End Sub

        Private Sub Editor_NumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            Dim nf As Globalization.NumberFormatInfo = Globalization.CultureInfo.CurrentCulture.NumberFormat
            Dim c As String = e.KeyChar.ToString()
            If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse c = nf.NumberDecimalSeparator _
                    OrElse c = nf.NumberGroupSeparator OrElse c = nf.NegativeSign) Then e.Handled = True
        End Sub

        ''' <summary>Function keys typed in a cell editor reach the view's KeyDown, with the typed
        ''' value sent to the row first.</summary>
        Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode < Keys.F1 OrElse e.KeyCode > Keys.F24 Then Exit Sub
            mGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            RaiseEvent KeyDown(Me, e)
        End Sub

        Private Sub Grid_Resync(ByVal sender As Object, ByVal e As EventArgs)
            SyncGridToFocus()
        End Sub

        Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            Dim cell As DataGridViewCell = mGrid.CurrentCell
            If e.KeyCode = Keys.Space AndAlso TypeOf cell Is CheckEditCell AndAlso CanEdit(ColumnAt(cell.ColumnIndex)) Then
                ToggleCheck(cell.RowIndex, ColumnAt(cell.ColumnIndex))
            End If
            RaiseEvent KeyDown(Me, e)
        End Sub

        Private Sub Grid_Click(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Private Sub Control_Enter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub

        Private Sub Control_Leave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent LostFocus(Me, e)
        End Sub
#End Region
    End Class

End Namespace
