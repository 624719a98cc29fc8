' Saves edits to an existing accounting document. EditData validates the form and asks the user to
' confirm. It then opens a connection of the configured database kind and, inside one transaction,
' checks that the header row exists and updates it. Next it deletes every detail row and
' re-inserts one row per grid line that has an account code, writes an edit log entry and commits.
' SqlValue and SqlAmount turn form and grid values into text for the concatenated SQL. Any
' exception rolls back the transaction, and the Finally block always resets the caption mode and
' closes the connection.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.SqlClient
Imports System.Data.Odbc

Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Views.Base

Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Null or DBNull becomes an empty string. Single quotes are doubled so the text can sit inside
    ''' a quoted literal, e.g. O'Neil becomes O''Neil. For database type 2, the MySQL branch,
    ''' backslashes are doubled as well because MySQL reads them as escapes.
    ''' </summary>
    Private Function SqlValue(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim s As String = CStr(value)
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns 0 for an empty amount cell (Nothing or DBNull), otherwise the value as text.
    ''' </summary>
    Private Function SqlAmount(ByVal value As Object) As String
        ' The result is placed in the SQL without quotes, so an empty cell must become a literal 0
        ' rather than an empty string, which would leave a gap in the statement.
        If value Is Nothing OrElse IsDBNull(value) Then Return "0"
        Return CStr(value)
    End Function

    Private Sub EditData()

        Dim i As Integer

        Dim Sql As String
        Dim xBookcode As String
        Dim xMoney As Decimal

        ' Users without edit rights get no message; the call simply does nothing.
        If mCanedit = "N" Then
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the database untouched.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Type 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL. The same value later picks the
        ' matching log routine.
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
        Sql = ""
        xBookcode = ""
        xMoney = 0
        Try

            With myConn
                ' An open connection is closed first, because its connection string cannot be
                ' reassigned while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Ok begin tran
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Sql = "Select * From Accdatahead "
            Sql &= " Where Docno='" & SqlValue(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            ' If no header row has this Docno, the method leaves before any write. The reader must
            ' be closed before the next command runs on this connection.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            Sql = "Update  Accdatahead Set "

            Sql &= "Days='" & CheckDate(TxtDays.DateTime) & "',"

            Sql &= "Times='" & SqlValue(TxtTimes.Text) & "',"
            Sql &= "Frmsrc='" & SqlValue(TxtFrmsrc.Text) & "',"
            Sql &= "Srcdoc='" & SqlValue(TxtSrcdoc.Text) & "',"
            Sql &= "Refdoc='" & SqlValue(TxtRefdoc.Text) & "',"
            Sql &= "Bookcode='" & SqlValue(TxtBookcode.Text) & "',"
            Sql &= "Bookdes='" & SqlValue(TxtBookdes.Text) & "',"
            Sql &= "Bookname='" & SqlValue(TxtBookname.Text) & "',"
            Sql &= "Bookacc='" & SqlValue(TxtBookacc.Text) & "',"

            ' The totals are appended unquoted as numbers.
            Sql &= "Totalrecvmoney=" & TxtTotalrecvmoney.Value & ","
            Sql &= "Totalpaymoney=" & TxtTotalpaymoney.Value & ","

            Sql &= "Usercode='" & SqlValue(myUserCode) & "',"
            Sql &= "Username='" & SqlValue(myUserName) & "' "

            Sql &= " Where Docno='" & SqlValue(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Detail lines are replaced wholesale rather than matched, so the grid becomes the
            ' sole source of the saved lines.
            Sql = "Delete From Accdatadetail "
            Sql &= "Where Docno='" & SqlValue(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The loop reads values through the focused row, so focus is moved to the first row
            ' before starting and advanced at the end of each pass.
            GridView.MoveFirst()
            For i = 0 To Me.GridView.RowCount - 1
                ' Rows with a blank account code are skipped. Docitems still uses the grid
                ' position, so if row 2 is blank the saved items are numbered 1 and 3.
                If Trim(SqlValue(GridView.GetFocusedRowCellValue(GridView.Columns("Acccode")))).Length > 0 Then
                    Sql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "

                    Sql &= " Values ('" & SqlValue(TxtDocno.Text) & "',"
                    Sql &= "" & i + 1 & ","

                    Sql &= "'" & SqlValue(GridView.GetFocusedRowCellValue(GridView.Columns("Acccode"))) & "',"


                    Sql &= "'" & SqlValue(GridView.GetFocusedRowCellValue(GridView.Columns("Accdes"))) & "',"

                    Sql &= "'" & SqlValue(GridView.GetFocusedRowCellValue(GridView.Columns("Acctype"))) & "',"

                    Sql &= "'" & SqlValue(GridView.GetFocusedRowCellValue(GridView.Columns("Paytype"))) & "',"

                    Sql &= "'" & SqlValue(GridView.GetFocusedRowCellValue(GridView.Columns("Part"))) & "',"
                    Sql &= "" & SqlAmount(GridView.GetFocusedRowCellValue(GridView.Columns("Recvmoney"))) & ","
                    Sql &= "" & SqlAmount(GridView.GetFocusedRowCellValue(GridView.Columns("Paymoney"))) & ")"


                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridView.MoveNext()
            Next
            ' Focus is returned to the first grid row after the walk.
            GridView.MoveFirst()
            ' The log entry is written with action "E" inside the same transaction, before Commit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                Call ClearText()
            End If
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The rollback has its own Try so that a failing rollback does not raise a second
            ' error after the message has been shown.
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally
            ' This also runs when the method leaves early because the document was not found, but
            ' not for the checks before the Try.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The delete button passes straight to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

End Class
