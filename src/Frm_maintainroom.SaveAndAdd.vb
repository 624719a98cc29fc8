' Saves a room maintenance record from the form, sending it to an insert path when the form text
' marks add mode and to an edit path otherwise. The insert path validates the document number and
' room code, asks for confirmation, opens a connection for the configured database type (0 OleDb,
' 1 SQL Server, 2 MySQL) and runs its statements in one read-committed transaction. When running
' numbers are enabled, a document number is first drawn from the Docno table and its counter
' incremented, then a duplicate check, the insert and a log entry follow. The connection, command,
' transaction and reader are form-level fields shared across these steps.
Partial Public Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exits only when both permissions are "N", so a user with edit rights alone still reaches
    ''' AddData in add mode, which then checks mCanadd itself.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        If ChkMode(Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; for MySQL (type 2) backslashes are doubled first because MySQL treats backslash as
    ''' an escape character in string literals.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If myDatabasetype = 2 Then value = Replace(value, "\", "\\")
        Return Replace(value, "'", "''")
    End Function

    Private Sub AddData()

        Dim mySql As String
        Dim myRunno As Integer

        Dim myDtradataoledb As OleDb.OleDbDataReader   'For Access,Excel
        Dim myTroledb As OleDb.OleDbTransaction

        Dim myDtradatasq As SqlClient.SqlDataReader    'For SQL Server
        Dim myTrsq As SqlClient.SqlTransaction

        Dim myDtradatams As MySql.Data.MySqlClient.MySqlDataReader
        Dim myTrms As MySql.Data.MySqlClient.MySqlTransaction

        If mCanadd = "N" Then
            Exit Sub
        End If

        ' A document number must be typed even when running numbers are on, because this check
        ' happens before the generated number replaces it.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Unlike the document number, the room code is not trimmed, so a value of only spaces
        ' passes.
        If TxtRoomcode.Text = "" Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mySql = ""
        Try
            With myConn
                ' The connection string can only be assigned while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Sharing one transaction means the counter update, the insert and the log entry are
            ' committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' mChkrundoc is set to "N" after a successful add, so a further number is not drawn
            ' until it is set back to "Y".
            If myRunDoc = "Y" And mChkrundoc = "Y" Then
                mySql = "Select * From Docno"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' With Maintaindocref "MR" and Maintaindocrun 41, the document number becomes
                    ' "MR" followed by RunDigit(42), and 42 is written back as the new counter.
                    TxtDocno.Text = Trim(CStr(mySqldr.Item("Maintaindocref"))) & RunDigit(CInt(mySqldr.Item("Maintaindocrun") + 1))
                    myRunno = CInt(mySqldr.Item("Maintaindocrun"))
                    myRunno += 1
                    mySqldr.Close()

                    ' The update has no Where clause, so every row in Docno receives the new
                    ' counter value.
                    mySql = "Update Docno Set Maintaindocrun=" & myRunno & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                ' This second Close also covers the case where Docno returned no rows.
                mySqldr.Close()
            End If

            mySql = "Select * From Maintainroom Where Docno='" & EscapeSqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Exit Sub still runs the Finally block, and the counter update is never committed
            ' because Commit is skipped.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            mySql = "Insert Into Maintainroom (Docno,Days,Times,Roomcode,Arcarddoc,Maintaindes1,Maintaindes2,Maintaindes3,Maintaindes4,"
            mySql = mySql & " Personcode,Persontitle,Personname,Dayrepair,Techcode,Techtitle,Techname,Maintainby,"
            mySql = mySql & " Comments,Refbilltype,Refdoc,Totalall,Maintainstatus) "
            mySql = mySql & " Values ('" & EscapeSqlText(TxtDocno.Text) & "',"
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtTimes.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtRoomcode.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtArcarddoc.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtMaintaindes1.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtMaintaindes2.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtMaintaindes3.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtMaintaindes4.Text) & "',"

            mySql = mySql & "'" & EscapeSqlText(TxtPersoncode.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtPersontitle.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtPersonname.Text) & "',"

            mySql = mySql & "'" & CheckDate(TxtDayrepair.DateTime) & "',"

            mySql = mySql & "'" & EscapeSqlText(TxtTechcode.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtTechtitle.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtTechname.Text) & "',"


            mySql = mySql & "'" & EscapeSqlText(TxtMaintainby.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtComments.Text) & "' ,"
            ' Only the first character of the combo text is stored, e.g. a text starting with "R"
            ' stores "R".
            mySql = mySql & "'" & EscapeSqlText(Mid(ComboRefbilltype.Text, 1, 1)) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtRefdoc.Text) & "',"
            ' The total and status are written as unquoted numeric literals, unlike the other
            ' columns.
            mySql = mySql & "" & TxtTotalall.Value & ","
            mySql = mySql & "" & Mid(ComboMaintainstatus.Text, 1, 1) & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The log entry uses the same connection and transaction with action "A", so a logging
            ' failure also undoes the insert.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            myTr.commit()
            myConn.close()
            ' Fields are cleared only after a successful commit.
            If myClearText = "Y" Then
                Call ClearText()
            End If
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Any rollback failure is swallowed so that the original error message is the only one
            ' shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every outcome, resetting the form caption to add mode and closing the
            ' connection again.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
End Class
