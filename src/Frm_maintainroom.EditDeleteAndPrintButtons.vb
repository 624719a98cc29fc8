' Holds the edit, delete and print actions of the room maintenance form, each working on one
' Maintainroom row keyed by the document number in TxtDocno. EditData and DeleteData follow the
' same path: check the permission flag and required fields, ask for confirmation, build a
' connection and command for the provider chosen by myDatabasetype, open a ReadCommitted
' transaction, confirm the row exists, run the change, write a log entry and commit. They share
' the form-level connection, command, transaction and reader fields, so each call rebuilds them
' before use. SqlText escapes every text value that goes into the SQL strings.
Imports MySql.Data
Imports System.Data.SqlClient

Partial Public Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

#Region "Variable"
#End Region

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling quotes, so O'Neil
    ''' becomes O''Neil; when myDatabasetype is 2, backslashes are also doubled, so a\b becomes
    ''' a\\b.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Dim result As String = Replace(value, "'", "''")
        If myDatabasetype = 2 Then result = Replace(result, "\", "\\")
        Return result
    End Function

#Region "Edit"
    ''' <summary>
    ''' Writes all form fields back over the existing row whose Docno matches TxtDocno.
    ''' </summary>
    Private Sub EditData()
        ' A permission flag of "N" makes the edit a silent no-op.
        If mCanedit = "N" Then
            Exit Sub
        End If

        ' Trimming means a document number made only of spaces counts as empty.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If TxtRoomcode.Text = "" Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the database untouched, and the form mode is not reset either,
        ' because the Try block is never reached.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 selects SqlClient and 2 selects the MySQL client; the matching
        ' SaveLog call below uses the same mapping.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand

        End Select
        Dim mySql As String = ""


        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' The existence check, update and log entry all run in this one transaction, so they
            ' commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySql = "Select * From Maintainroom "
            mySql = mySql & " Where Docno='" & SqlText(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader

            End With
            ' Only the first row is read; HasRows then tells whether the Docno matched at all.
            mySqldr.Read()

            ' On a miss, Exit Sub still runs the Finally block, so the form returns to Add mode
            ' and the uncommitted transaction is dropped when the connection closes.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before ExecuteNonQuery reuses the same connection and
            ' command.
            mySqldr.Close()


            ' Every column except Docno is overwritten, and dates pass through CheckDate rather
            ' than SqlText.
            mySql = "Update  Maintainroom Set "
            mySql = mySql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "Times='" & SqlText(TxtTimes.Text) & "',"
            mySql = mySql & "Roomcode='" & SqlText(TxtRoomcode.Text) & "',"
            mySql = mySql & "Arcarddoc='" & SqlText(TxtArcarddoc.Text) & "',"
            mySql = mySql & "Maintaindes1='" & SqlText(TxtMaintaindes1.Text) & "',"
            mySql = mySql & "Maintaindes2='" & SqlText(TxtMaintaindes2.Text) & "',"
            mySql = mySql & "Maintaindes3='" & SqlText(TxtMaintaindes3.Text) & "',"
            mySql = mySql & "Maintaindes4='" & SqlText(TxtMaintaindes4.Text) & "',"
            mySql = mySql & "Personcode='" & SqlText(TxtPersoncode.Text) & "',"
            mySql = mySql & "Persontitle='" & SqlText(TxtPersontitle.Text) & "',"
            mySql = mySql & "Personname='" & SqlText(TxtPersonname.Text) & "',"
            mySql = mySql & "Dayrepair='" & CheckDate(TxtDayrepair.DateTime) & "',"
            mySql = mySql & "Maintainby='" & SqlText(TxtMaintainby.Text) & "',"
            mySql = mySql & "Techcode='" & SqlText(TxtTechcode.Text) & "',"
            mySql = mySql & "Techtitle='" & SqlText(TxtTechtitle.Text) & "',"
            mySql = mySql & "Techname='" & SqlText(TxtTechname.Text) & "',"
            mySql = mySql & "Refdoc='" & SqlText(TxtRefdoc.Text) & "',"
            ' Only the first character of the combo text is stored, so a selection such as "A ..."
            ' saves just "A".
            mySql = mySql & "Refbilltype='" & SqlText(Mid(ComboRefbilltype.Text, 1, 1)) & "',"
            mySql = mySql & "Maintainstatus='" & SqlText(Mid(ComboMaintainstatus.Text, 1, 1)) & "',"
            mySql = mySql & "Comments='" & SqlText(TxtComments.Text) & "',"
            ' Totalall is written as an unquoted number, the only non-string value in the
            ' statement.
            mySql = mySql & "Totalall=" & CStr(TxtTotalall.Value) & " "
            mySql = mySql & " Where Docno='" & SqlText(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The "E" action code marks the log entry as an edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Commit happens only after the log entry is written, so a logging failure rolls back
            ' the update too.
            myTr.Commit()
            myConn.Close()

            ' After an edit the fields are cleared only when myClearText is "Y"; a delete always
            ' clears them.
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback is wrapped so that an error while rolling back cannot replace the
            ' original error message already shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on success, failure and the not-found exit alike, always putting the form
            ' back into Add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
  

    End Sub
#End Region

#Region "Delete"
    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Removes the row whose Docno matches TxtDocno, following the same transaction and logging
    ''' path as EditData but with action code "D".
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then
            Exit Sub
        End If

        ' Unlike EditData this check does not trim, and it does not require a room code.
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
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
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand

        End Select
        Dim mySql As String = ""


        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mySql = "Select * From Maintainroom "
            mySql = mySql & " Where Docno='" & SqlText(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The delete runs only after the existence check above has found the row and its
            ' reader has been closed.
            mySql = "Delete From Maintainroom "
            mySql = mySql & " Where Docno='" & SqlText(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Logging the "D" action inside the same transaction means the log entry disappears
            ' with a rollback.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()

            ' The deleted record's values are always cleared from the form.
            ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "Print"
    ''' <summary>
    ''' The print button calls PrintData with mode "P".
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    ''' <summary>
    ''' The design button calls the same PrintData routine, passing mode "D" instead of "P".
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click

        PrintData("D")

    End Sub


#End Region

End Class
