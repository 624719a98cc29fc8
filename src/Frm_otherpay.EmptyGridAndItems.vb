' Builds and maintains the line-item grid of an other-payment form. SetTemp binds GridView to an
' Otherpaydetail table and seeds thirteen numbered blank rows, the buttons add or remove rows, and
' account-code lookups fill the focused row from the Acccode table. Cell edits go through
' GridView_CellValueChanged, which recomputes Sumprice and then calls GridCalctax for the row and
' CalcMoney for the totals. The shared flag mChkLoop gates that handler: routines that write cells
' in code set it False first and True afterwards, so their own writes do not re-enter the handler.
' The connection, command and adapter classes are chosen by myDatabasetype and kept in shared
' fields.
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the connection class from myDatabasetype, with 0 for OleDb, 1 for SQL Server and 2 for
    ''' MySQL; any other value leaves myConn as it already was.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim Strsql As String
        Strsql = ""
        ' The fixed Docno filter loads Otherpaydetail so the bound DataTable gets that table's
        ' columns; the rows the user starts with are the ones added in the loop below.
        Strsql = "Select * From Otherpaydetail Where Docno='BLANK' "
        Try
            With myConn
                ' An open connection is closed first because its connection string cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(Strsql, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(Strsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Strsql, myConn)
            End Select
            Dim myDs As New DataSet
            ' myConn is already open, so the adapter uses it as it is and leaves it open for the
            ' Close calls below.
            myAdapter.Fill(myDs, "Otherpaydetail")
            GridControl.DataSource = myDs.Tables("Otherpaydetail")
            Dim ii As Integer
            ' Seeds rows with Items numbered 1 to 13, each with Acctype '1', Taxcalc 'Y', empty
            ' text fields and zero amounts.
            For ii = 1 To 13
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Items"), ii)
                GridView.SetFocusedRowCellValue(GridView.Columns("Docno"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Payitem"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Priceamount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Moneytrade"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Moneytax"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                ' Adding another row moves focus off the row just filled, and deleting the focused
                ' row then removes that extra blank row, so only the filled row stays.
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
            Next
            ' Leaves focus on the first seeded row.
            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' mChkLoop is restored even when loading fails, so later user edits are still handled.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends a row numbered one past the last row's Items value, so if the last row shows 13 the
    ''' new row gets 14. Unlike the seeded rows, the new row starts with Paytype 10.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        ' MoveLast makes the last row the focused one, so the next read takes its Items value.
        GridView.MoveLast()
        Dim CountItem As Integer
        CountItem = GridView.GetFocusedRowCellValue("Items")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Items"), CountItem + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Docno"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Payitem"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), 10)
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Priceamount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Moneytrade"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Moneytax"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        ' Uses the same add-then-delete step as SetTemp, which keeps only the filled row.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' The change handler is suspended while the focused row is deleted.
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' Totals are recalculated after every removal, including that of the last row.
        CalcMoney()
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Opens the account seek dialog modally at myScreenX, myScreenY with LbChktype set to 10.
    ''' Afterwards it looks up whatever non-blank code is left in myFormParameterStrA.
    ''' </summary>
    Private Sub RpAcccode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        Dim FrmSeek As New Frm_seekacccode
        FrmSeek.Location = New Point(myScreenX, myScreenY)
        FrmSeek.LbChktype.Text = "10"
        FrmSeek.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then ShowAcccode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Fills the focused row from the Acccode record that matches SeekCode, limited to Acctype '1'
    ''' and Paytype '10'. A match sets Quan to 1 and sets both Price and Sumprice to Paymoney. No
    ''' match clears the account fields and zeroes Quan, Price and Sumprice. Either way, the row's
    ''' tax and the form totals are then recomputed.
    ''' </summary>
    Private Sub ShowAcccode(ByVal SeekCode As String)
        ' Writing Acccode here would otherwise fire CellValueChanged and call this routine again.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim Strsql As String
        Dim myDr As System.Data.OleDb.OleDbDataReader
        Dim myDrMssql As System.Data.SqlClient.SqlDataReader
        Dim myDrMsMy As MySql.Data.MySqlClient.MySqlDataReader
        Strsql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim Itemrow As Integer

            ' The row handle is taken before any cell is written, so GridCalctax works on the row
            ' that was looked up.
            Itemrow = GridView.FocusedRowHandle
            Strsql = "Select * From Acccode where Acccode =@Acccode And Acctype='1'  And Paytype='10' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strsql
                .Connection = myConn
                ' A Nothing code is sent as an empty string.
                .Parameters.AddWithValue("@Acccode", If(SeekCode, ""))
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching record is read.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), mySqldr.Item("Acctype"))

                ' A Paytype of '10' is shown as a code-plus-label text; any other value leaves the
                ' cell as it was.
                If mySqldr.Item("Paytype") = "10" Then GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "10 = รับอื่นๆ")
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)

                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                ' Any Taxcalc value other than 'Y' is stored as 'N'.
                If mySqldr.Item("Taxcalc") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "N")
                End If

                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mySqldr.Item("Paymoney"))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0.0)
            End If
            mySqldr.Close()
            GridCalctax(Itemrow)
            CalcMoney()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The connection is closed on failure too, and Finally re-enables the change handler.
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Acts only while mChkLoop is True, so it responds only to user edits. Editing Acccode runs a
    ''' lookup. Editing Quan or Price sets Sumprice to Quan times Price, so Quan 3 and Price 50 give
    ''' 150. Editing Reduceitemmoney only recalculates. Each of these branches then recomputes the
    ''' row tax and the totals.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim Itemrow As Integer
        Itemrow = GridView.FocusedRowHandle
        If mChkLoop = True Then
            ' Edits to any other column change nothing else in the row or the totals.
            If e.Column.Name = "Acccode" Then
                ShowAcccode(e.Value)
            ElseIf e.Column.Name = "Quan" Then
                ' The new value comes from e.Value, while the other factor is read from the row as
                ' it already stands.
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * GridView.GetFocusedRowCellValue(GridView.Columns("Price")))
                GridCalctax(Itemrow)
                CalcMoney()
            ElseIf e.Column.Name = "Price" Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * GridView.GetFocusedRowCellValue(GridView.Columns("Quan")))
                GridCalctax(Itemrow)
                CalcMoney()
            ElseIf e.Column.Name = "Reduceitemmoney" Then
                GridCalctax(Itemrow)
                CalcMoney()
            End If
        End If
    End Sub
    ''' <summary>
    ''' While the grid has focus the form stops previewing keys, so keystrokes go to the grid's
    ''' editors without passing through form-level key handling.
    ''' </summary>
    Private Sub GridView_GotFocus(sender As Object, e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub
    ''' <summary>
    ''' Form-level key preview is turned back on once focus leaves the grid.
    ''' </summary>
    Private Sub GridView_LostFocus(sender As Object, e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub
End Class
