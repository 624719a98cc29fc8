' Deletes a deposit-money document and prints or designs its report. DeleteData runs one
' transaction on the shared class-level connection, command and transaction fields. It checks that
' the document exists, deletes it and marks accounting headers that reference it with status 'C'.
' It then re-sums the remaining deposits for the same room and card into Arcardhead and writes a
' "D" log entry. The two toolbar handlers only forward a mode letter to PrintData.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    Private Sub DeleteData()
        Dim mSalary, mCash As Decimal
        Dim mDepositmoney, xSqlstmt As String
        Dim myReader As OleDb.OleDbDataReader
        Dim myTrans As OleDb.OleDbTransaction
        Dim mySqlReader As SqlDataReader
        Dim mySqlTrans As SqlTransaction
        Dim myMySqlReader As MySqlDataReader
        Dim myMySqlTrans As MySqlTransaction
        Dim mRecvDeposits As Decimal
        Dim mPayDeposits As Decimal
        ' A "N" permission ends the delete silently, before any prompt or database work.
        If mCandelete = "N" Then
            Exit Sub
        End If
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL. The same
        ' myConn and myCmd fields then serve every statement below.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        xSqlstmt = ""
        mDepositmoney = ""
        mCash = 0
        mSalary = 0
        Try
            ' A connection string can only be assigned while the connection is closed.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Every statement below and the log write are enlisted in myTr, so they commit or roll
            ' back as one unit.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            xSqlstmt = "Select * From Depositmoney "
            xSqlstmt += " Where Docno=@Docno  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSqlstmt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Read is called first, and HasRows then shows whether any row matched the document
            ' number.
            mySqldr.Read()
            ' On a missing document nothing has changed yet, so the uncommitted transaction is
            ' just abandoned. The Finally block still runs on Exit Sub.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            xSqlstmt = "Delete From Depositmoney "
            xSqlstmt += " Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSqlstmt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Linked accounting headers are kept but marked 'C', found by Refdoc equal to the
            ' deleted document number.
            xSqlstmt = "Update Accdatahead Set "
            xSqlstmt += "Accstatus='C' "
            xSqlstmt += " Where Refdoc=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSqlstmt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' The sums run after the delete inside the same transaction, so they exclude the
            ' deleted document. If no rows remain, SUM yields NULL and both totals stay 0.
            mPayDeposits = 0
            mRecvDeposits = 0
            xSqlstmt = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
            xSqlstmt += " Where Roomcode=@Roomcode  "
            xSqlstmt += " And Arcarddoc=@Arcarddoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSqlstmt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvdeposits")) Then mRecvDeposits = mySqldr("Recvdeposits")
                If Not IsDBNull(mySqldr("Paydeposits")) Then mPayDeposits = mySqldr("Paydeposits")
            End If
            mySqldr.Close()
            xSqlstmt = "Update Arcardhead Set "
            ' Example: remaining receipts of 500 and 300 and a payment of 200 store 800, 200 and a
            ' Totaldepositmoney of 600.
            xSqlstmt += "Totalrecvdeposit=" & mRecvDeposits & ","
            xSqlstmt += "Totalpaydeposit=" & mPayDeposits & ","
            xSqlstmt += "Totaldepositmoney=" & mRecvDeposits - mPayDeposits & " "
            xSqlstmt += " Where Roomcode=@Roomcode  "
            xSqlstmt += " And Arcarddoc=@Arcarddoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSqlstmt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
            End With
            ' Clearing the parameters hands the log helper a command with no leftover parameters
            ' from the Arcardhead update.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    ' Each log helper reuses the open connection, command and transaction, so the
                    ' log entry commits with the delete.
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            ClearText()
            ' After a committed delete, mChkrundoc is reset to "N" along with the cleared fields.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback errors are swallowed, for example when the transaction was never
                ' started. The user has already seen the original error.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Whatever the outcome, the form caption returns to Add mode and the connection is
            ' closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' The Print button and the Design button share PrintData and differ only in the letter
        ' they pass: "P" here, "D" below.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
