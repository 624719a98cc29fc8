' Saves a new accounting document. It checks the header fields and asks for confirmation, then
' opens one transaction. In that transaction it rejects a duplicate document number, can take the
' next running number, inserts the header row and one detail row for each grid line with an
' account code, writes a log entry and commits. The connection, command, reader and transaction
' are fields declared outside this method, and myDatabasetype picks them (0 OleDb, 1 SQL Server, 2
' MySQL), so every statement shares one connection and transaction. SqlText escapes each text
' value that is pasted into the SQL strings.
Imports System.Data.OleDb
Imports MySql.Data.Mysqlclient
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views

Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so text can sit inside a quoted SQL literal, so it's becomes
    ''' it''s. On MySQL every backslash is doubled as well. Nothing and DBNull become an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        ' Nothing and DBNull are handled before CStr, so an empty grid cell or an unset value
        ' becomes an empty literal instead of raising an error.
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim s As String = CStr(value)
        ' MySQL treats a backslash inside a quoted literal as an escape by default, so C:\a is
        ' sent as C:\\a to be stored unchanged.
        If myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

    Private Sub AddData()
        Dim i As Integer
        Dim mSQL As String
        Dim sqldr1 As OleDbDataReader
        Dim tr1 As OleDbTransaction
        Dim sqldr2 As SqlDataReader
        Dim tr2 As SqlTransaction
        Dim sqldr3 As MySqlDataReader
        Dim tr3 As MySqlTransaction
        Dim row, j As Integer

        ' When adding is not allowed the method returns silently, with no message.
        If mCanadd = "N" Then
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
        i = 0
        If i > 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSQL = ""
        Try
            With myConn
                ' The connection string can only be set on a closed connection, so a connection
                ' still open from earlier is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below sets Transaction to this object, because a command on a
            ' connection with a pending transaction must be enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSQL = "Select * From  Accdatahead Where Docno='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()
            ' On a duplicate number the method leaves before any insert. The transaction is never
            ' committed, and the connection is closed here and again in Finally.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    mSQL = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The new number is the trimmed prefix followed by RunDigit of the stored
                        ' counter plus one. For example, a counter of 41 gives the prefix and
                        ' RunDigit(42), and 42 is written back.
                        TxtDocno.Text = Trim(mySqldr.Item("Accdatadocref")) & RunDigit(mySqldr.Item("Accdatadocrun") + 1)
                        row = mySqldr.Item("Accdatadocrun")
                        row = row + 1
                        ' The reader is closed before the update because the connection cannot run
                        ' another command while a reader on it is still open.
                        mySqldr.Close()
                        ' The update has no Where clause, so it sets the counter on every row of
                        ' Docno.
                        mSQL = "Update Docno Set Accdatadocrun=" & row & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' This covers the path where Docno has no row. Closing a reader that is
                    ' already closed does no harm.
                    mySqldr.Close()
                End If
            End If

            ' New headers always start with Accstatus 'N'. The two totals are pasted in without
            ' quotes because they are numeric columns.
            mSQL = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            mSQL &= " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            mSQL &= " Values ('" & SqlText(TxtDocno.Text) & "',"
            mSQL &= "'" & CheckDate(TxtDays.DateTime) & "',"
            mSQL &= "'" & SqlText(TxtTimes.Text) & "',"
            mSQL &= "'" & SqlText(TxtFrmsrc.Text) & "',"
            mSQL &= "'" & SqlText(TxtSrcdoc.Text) & "',"
            mSQL &= "'" & SqlText(TxtRefdoc.Text) & "',"
            mSQL &= "'" & SqlText(TxtBookcode.Text) & "',"
            mSQL &= "'" & SqlText(TxtBookdes.Text) & "',"
            mSQL &= "'" & SqlText(TxtBookname.Text) & "',"
            mSQL &= "'" & SqlText(TxtBookacc.Text) & "',"
            mSQL &= "" & TxtTotalrecvmoney.Value & ","
            mSQL &= "" & TxtTotalpaymoney.Value & ","
            mSQL &= "'N',"
            mSQL &= "'" & SqlText(myUserCode) & "',"
            mSQL &= "'" & SqlText(myUserName) & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' GetFocusedRowCellValue reads only the focused row, so MoveFirst and MoveNext decide
            ' which row each pass reads.
            GridView.MoveFirst()
            For j = 0 To GridView.RowCount - 1
                If Trim(SqlText(GridView.GetFocusedRowCellValue(GridView.Columns("Acccode")))).Length > 0 Then
                    mSQL = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                    mSQL &= " Values ('" & SqlText(TxtDocno.Text) & "',"
                    ' Docitems comes from the grid position, not a count of saved rows. If rows 1
                    ' and 3 have codes and row 2 is blank, they are saved as items 1 and 3.
                    mSQL &= "" & j + 1 & ","
                    mSQL &= "'" & SqlText(GridView.GetFocusedRowCellValue(GridView.Columns("Acccode"))) & "',"
                    mSQL &= "'" & SqlText(GridView.GetFocusedRowCellValue(GridView.Columns("Accdes"))) & "',"
                    mSQL &= "'" & SqlText(GridView.GetFocusedRowCellValue(GridView.Columns("Acctype"))) & "',"
                    mSQL &= "'" & SqlText(GridView.GetFocusedRowCellValue(GridView.Columns("Paytype"))) & "',"
                    mSQL &= "'" & SqlText(GridView.GetFocusedRowCellValue(GridView.Columns("Part"))) & "',"
                    mSQL &= "" & SqlAmount(GridView.GetFocusedRowCellValue(GridView.Columns("Recvmoney"))) & ","
                    mSQL &= "" & SqlAmount(GridView.GetFocusedRowCellValue(GridView.Columns("Paymoney"))) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            ' The log entry, with action "A", is written in the same transaction, so it commits or
            ' rolls back together with the document.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then
                Call ClearText()
            End If
            ' The flag is reset so the next save takes another running number only if something
            ' sets it again.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback can throw on its own, for example when the failure happened before the
            ' transaction began. That second error is swallowed so the first message stands.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally also runs after the Exit Sub on a duplicate, so the title is reset to Add
            ' mode on every path through the Try.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
