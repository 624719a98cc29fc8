' Cancels a calculation card document and lets the user load one, either by typing its number or
' by picking it from a search dialog. Deleting uses the shared connection, command, transaction
' and reader fields. Their provider classes are picked by myDatabasetype: 0 is OLE DB, 1 is SQL
' Server and 2 is MySQL. In one ReadCommitted transaction it checks that the head exists and stops
' if any paid receivable line is found. Otherwise it marks the head C, deletes the document's
' receivable lines, writes a D log entry and commits.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    Private Sub DeleteData()
        Dim vSqlstr As String
        Dim vDr1 As OleDbDataReader
        Dim vTr As OleDbTransaction
        Dim vDrsql1 As SqlDataReader
        Dim vTrsql As SqlTransaction
        Dim vDrmySql1 As MySqlDataReader
        Dim vTrmysql As MySqlTransaction
        Dim vChkdata As Boolean
        Dim ex As Exception

        ' When deleting is not permitted, the request is dropped without any message.
        If mCandelete = "N" Then
            Return
        End If


        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If


        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Return
        End If

        ' New provider objects of the matching type are made on each delete, so the same shared
        ' fields serve all three databases.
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


        vSqlstr = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each command below is given this transaction, so the status change, the detail
            ' delete and the log entry are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            vSqlstr = "Select * From  Calccardhead Where Docno=@Docno "
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With


            ' HasRows tells whether the query returned any row, whatever Read returned. On the
            ' not-found return the transaction is never committed, and the Finally block still
            ' closes the connection.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Return
            End If
            mySqldr.Close()

            vChkdata = False
            vSqlstr = "Select * From Arcarddetail "
            vSqlstr = vSqlstr & " Where ((Payitem=@Payitem "
            vSqlstr = vSqlstr & " And Arcarddoc=@Arcarddoc) "
            vSqlstr = vSqlstr & " Or Calccarddoc=@Calccarddoc) "
            ' Paid lines for this month, or any paid line of this document, block the cancel.
            ' Unpaid lines are removed further down.
            vSqlstr = vSqlstr & " And Paystatus='Y' "
            myCmd.Parameters.Clear()
            ' Payitem is the year text, a hyphen and the first two characters of the month combo,
            ' so a combo entry starting with "07" gives the year followed by "-07".
            myCmd.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Microsoft.VisualBasic.Mid(ComboMonth.Text, 1, 2))
            myCmd.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            myCmd.Parameters.AddWithValue("@Calccarddoc", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then vChkdata = True
            mySqldr.Close()

            If vChkdata = True Then
                MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Return
            End If

            ' The head row is kept and only flagged C, so its number and data remain in the table.
            vSqlstr = "Update Calccardhead Set Calccardstatus='C'  "
            vSqlstr = vSqlstr & " Where Docno =@Docno "
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' This removes every receivable line of this calculation document, not only the lines
            ' for the selected month; none of them is paid, as checked above.
            vSqlstr = "Delete From Arcarddetail "
            vSqlstr = vSqlstr & " Where Calccarddoc=@Calccarddoc "
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue("@Calccarddoc", TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myCmd.Parameters.Clear()

            ' Save Log
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            ' Commit runs only after the log call returns, and the log helpers are handed the same
            ' connection, command and transaction.
            myTr.Commit()
            myConn.Close()

            ClearText()
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback has its own Try so that an error while rolling back does not replace the
            ' message already shown.
            Try : myTr.Rollback() : Catch : End Try
        Finally
            ' Runs on every path, including the early returns inside the Try.
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    Private Sub TxtDocno_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' An empty field loads nothing; any other text goes to ShowCalccard as typed.
        If TxtDocno.Text.Length > 0 Then
            Call ShowCalccard(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim vform As New Frm_seekcalccardedit
        vform.Location = New Point(129, 101)
        ' ShowDialog is modal, so the chosen number is read from the shared field
        ' myFormParameterStrA only after the dialog closes.
        vform.ShowDialog(Me)
        ' A blank or whitespace-only value leaves the form as it is.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowCalccard(myFormParameterStrA)
        End If
    End Sub

End Class
