' Looks up a book code into text boxes and fills account rows in a DevExpress grid from a database
' chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), keeping the receive and pay totals in
' step with the grid's footer summaries. Each lookup rebuilds the shared myConn, myCmd and mySqldr
' fields, opens with myStrConn, reads the first row and closes. Entering an account code, typed or
' picked in a dialog, runs ShowAcccode, which writes back into the focused row while mChkLoop is
' false so CellValueChanged ignores those writes. Function keys pressed in the grid run form
' actions, and KeyPreview is switched off while the grid has focus.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    Private Sub ShowBookcode(ByVal SeekCode As String)
        ' An empty code returns at once and leaves the text boxes unchanged.
        If SeekCode.Length = 0 Then Exit Sub
        ' Any other myDatabasetype value leaves myConn and myCmd as the previous call left them.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strCommand As String
        strCommand = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds by position with "?", so the parameter name added below matters only for
            ' SqlClient and MySQL; either way the code is sent as a parameter rather than joined
            ' into the SQL.
            strCommand = "Select * From Bookcode Where Bookcode=" & If(myDatabasetype = 0, "?", "@SeekCode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strCommand
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader()
            End With

            ' Only the first matching row is used; with no match, HasRows is false and the text
            ' boxes keep whatever they showed before.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtBookcode.Text = mySqldr.Item("Bookcode")
                TxtBookdes.Text = mySqldr.Item("Bookdes")
                TxtBookname.Text = mySqldr.Item("Bookname")
                TxtBookacc.Text = mySqldr.Item("Bookacc")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Errors are reported with the mErrorMsg prefix and are not rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally

        End Try
    End Sub
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' The new row gets blanks and zeros so the Recvmoney and Paymoney summaries add numbers
        ' rather than empty cells.
        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Recvmoney"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0)

        ' A second AddNewRow ends editing of the filled row, and the focused row deleted next is
        ' that second new row, so one initialised row remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' Totals are recalculated only while rows remain. Deleting the last row sets both
        ' totals to 0.
        If GridView.RowCount > 0 Then
            Calcmoney()
        Else
            TxtTotalrecvmoney.Value = 0
            TxtTotalpaymoney.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' UpdateTotalSummary forces the footer sums to be recomputed before they are copied into the
    ''' total boxes.
    ''' </summary>
    Sub Calcmoney()
        GridView.UpdateTotalSummary()
        TxtTotalrecvmoney.Value = Recvmoney.SummaryItem.SummaryValue
        TxtTotalpaymoney.Value = Paymoney.SummaryItem.SummaryValue
    End Sub
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' While ShowAcccode writes into the row, mChkLoop is false; without this guard, setting
        ' Acccode would re-enter ShowAcccode.
        If mChkLoop = False Then Exit Sub
        If e.Column.Name = "Acccode" Then
            ShowAcccode(e.Value)
        End If
        If e.Column.Name = "Paymoney" Then
            Calcmoney()
        End If
        If e.Column.Name = "Recvmoney" Then
            Calcmoney()
        End If
    End Sub
    Private Sub RpAcccode_ButtonClick(ByVal sender As System.Object, _
                                        ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) _
                                        Handles RpAcccode.ButtonClick

        Dim myDialog As New Frm_seekacccode
        myDialog.Location = New Point(myScreenX, myScreenY)
        myDialog.LbChktype.Text = ""
        myDialog.ShowDialog(Me)

        ' The seek dialog returns its choice through the shared myFormParameterStrA; a value that
        ' is blank after trimming means nothing is looked up.
        If Trim(myFormParameterStrA).Length > 0 Then ShowAcccode(myFormParameterStrA)
    End Sub
    Private Sub ShowAcccode(ByVal SeekCode As String)
        ' Cleared first so the cell writes below do not raise another lookup through
        ' CellValueChanged.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strCommand As String
        Dim tmpSeekid As Integer
        strCommand = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            tmpSeekid = GridView.FocusedRowHandle
            strCommand = "Select * From Acccode Where Acccode=" & If(myDatabasetype = 0, "?", "@SeekCode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strCommand
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode", SeekCode)
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), mySqldr.Item("Acctype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), mySqldr.Item("Paytype"))

                ' Acctype "1" puts the account's Paymoney amount in the Recvmoney column; any
                ' other type keeps it in Paymoney. For example, Acctype "1" with Paymoney 500
                ' gives Recvmoney 500 and Paymoney 0.
                If mySqldr.Item("Acctype") = "1" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Recvmoney"), mySqldr.Item("Paymoney"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0)
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Recvmoney"), 0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), mySqldr.Item("Paymoney"))
                End If

            Else
                ' An unknown code clears the whole row, the typed code included, and zeroes both
                ' amounts.
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Recvmoney"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0)
            End If
            mySqldr.Close()
            ' Totals are recalculated after the amounts are written, so they include this row.
            Calcmoney()
            myConn.Close()
            mChkLoop = True

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            ' Finally restores mChkLoop on the error path too, even after Exit Sub.
            mChkLoop = True
        End Try
    End Sub
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' With KeyPreview off, keys go to the grid's KeyDown below instead of reaching the form
        ' first; LostFocus turns it back on.
        Me.KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        ' F12 replaces the form title with whatever SwitchMode returns for the current title.
        If e.KeyCode = Keys.F12 Then Text = SwitchMode(Text)
        ' Comparison binds tighter than And, so this is Ctrl held together with L; the language
        ' dialog is skipped when myVersion is "SS", and the form name is passed to it through
        ' myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myDialog As New Frm_language
                myDialog.Location = New Point(myScreenX, myScreenY)
                myDialog.ShowDialog()
            End If
        End If
    End Sub
End Class
