' Edits an existing deposit receipt in Depositmoney and keeps the records that depend on it in
' step. EditData checks the form, asks for confirmation, then opens a connection of the provider
' chosen by myDatabasetype. Inside one transaction it updates the receipt row, rebuilds its linked
' journal in Accdatahead and Accdatadetail, recomputes the deposit totals on the affected
' Arcardhead cards, and writes an edit log entry. The form-level myConn, myCmd, myTr and mySqldr
' carry that state from step to step, and every text value goes through SqlText before it is
' placed inside quotes in the SQL.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_depositmoney

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each single quote, so O'Neil
    ''' becomes O''Neil. Nothing comes back as an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        value = value.Replace("'", "''")
        ' Database type 2 is the MySQL provider, where a backslash inside a quoted string acts as
        ' an escape character. Doubling it there keeps a path such as C:\a as C:\\a.
        If myDatabasetype = 2 Then
            value = value.Replace("\", "\\")
        End If
        Return value
    End Function

    Private Sub EditData()

        ' The edit is refused silently when the form does not allow editing, and before any
        ' connection is opened.
        If mCanedit = "N" Then
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        End If

        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the database untouched, because nothing has been opened yet.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The provider objects are rebuilt on each edit: 0 is OleDb, 1 is SqlClient and 2 is
        ' MySQL. Every later command reuses this one myConn/myCmd pair.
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

        Dim mSql As String = ""
        Dim mRefdoc As String = ""
        Dim mRecvdeposit As Decimal = 0.0
        Dim mOldRoomcode As String = ""
        Dim mOldArcarddoc As String = ""

        Dim myReader1 As OleDbDataReader
        Dim myReader2 As SqlDataReader
        Dim myReader3 As MySqlDataReader

        Dim myTr1 As OleDbTransaction
        Dim myTr2 As SqlTransaction
        Dim myTr3 As MySqlTransaction


        Try
            With myConn
                ' The shared connection may still be open from an earlier call. Closing it first
                ' lets the connection string be reassigned before opening.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every statement below joins this transaction. The receipt, its journal, the card
            ' totals and the log are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * From Depositmoney "
            mSql += " Where Docno='" & SqlText(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            ' Read is called once and HasRows then tells whether the document number exists.
            mySqldr.Read()

            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                ' Exit Sub inside Try still runs Finally, so the title is reset and the connection
                ' is closed there as well.
                Exit Sub
            End If
            ' The room and card are captured before the update overwrites them, so the card the
            ' receipt leaves can be recounted further down.
            mOldRoomcode = Convert.ToString(mySqldr.Item("Roomcode"))
            mOldArcarddoc = Convert.ToString(mySqldr.Item("Arcarddoc"))
            ' The reader must be closed before the same connection runs another command.
            mySqldr.Close()


            ' Every editable column is rewritten from the form, and the current user is stamped as
            ' the editor.
            mSql = "Update  Depositmoney Set "
            mSql += "Refdoc='" & SqlText(TxtRefdoc.Text) & "',"
            mSql += "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSql += "Times='" & SqlText(TxtTimes.Text) & "',"
            mSql += "Roomcode='" & SqlText(TxtRoomcode.Text) & "',"
            mSql += "Arcarddoc='" & SqlText(TxtArcarddoc.Text) & "',"
            mSql += "Doccode='" & SqlText(TxtDoccode.Text) & "',"
            mSql += "Doctitle='" & SqlText(TxtDoctitle.Text) & "',"
            mSql += "Docname='" & SqlText(TxtDocname.Text) & "',"
            mSql += "Docaddr1='" & SqlText(TxtDocaddr1.Text) & "',"
            mSql += "Docaddr2='" & SqlText(TxtDocaddr2.Text) & "',"
            mSql += "Doctel='" & SqlText(TxtDoctel.Text) & "',"
            mSql += "Docemail='" & SqlText(TxtDocemail.Text) & "',"
            mSql += "Docidcard='" & SqlText(TxtDocidcard.Text) & "',"
            mSql += "Docbranchcode='" & SqlText(TxtDocbranchcode.Text) & "',"
            mSql += "Part='" & SqlText(TxtPart.Text) & "',"
            ' The amounts are numeric columns, so their values are concatenated without quotes.
            mSql += "Recvdeposit=" & TxtRecvdeposit.Value & ","
            mSql += "Paydeposit=" & TxtPaydeposit.Value & ","
            mSql += "Acccode='" & SqlText(LbAcccode.Text) & "',"
            mSql += "Accdes='" & SqlText(LbAccdes.Text) & "',"
            mSql += "Acctype='" & SqlText(LbAcctype.Text) & "',"
            mSql += "Paytype='" & SqlText(LbPaytype.Text) & "',"
            mSql += "Comments='" & SqlText(TxtComments.Text) & "',"
            mSql += "Usercode='" & SqlText(myUserCode) & "',"
            mSql += "Username='" & SqlText(myUserName) & "' "
            mSql += " Where Docno='" & SqlText(TxtDocno.Text) & "'  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ข้อมูล Accdatahead , Accdatadetail
            Dim mDocnoref As String = ""

            ' The journal entry is found through its Refdoc, which holds this receipt's document
            ' number. Only the first matching row's Docno is used.
            mSql = "Select * From Accdatahead Where Refdoc ='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mDocnoref = mySqldr.Item("Docno")
            End If
            mySqldr.Close()

            ' A receipt without a linked journal (one written by a rent receipt) has no entry to
            ' rebuild.
            If Trim(mDocnoref).Length > 0 Then
            '-------------------------------------------------------------------
            mSql = "Delete From Accdatahead "
            ' The head and detail rows are deleted and then re-inserted under the same journal
            ' number. The entry is replaced in place, not added a second time.
            mSql += " Where Docno='" & SqlText(mDocnoref) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Accdatadetail "
            mSql += " Where Docno='" & SqlText(mDocnoref) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '------------------Accdatahead Insert----------------------------------------------------
            mSql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            ' Frmsrc records this form's Name and Srcdoc records its display title. Accstatus is
            ' reset to 'N' on each rebuild.
            mSql &= " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            mSql &= " Values ('" & SqlText(mDocnoref) & "',"
            mSql &= "'" & CheckDate(TxtDays.DateTime) & "',"
            mSql &= "'" & SqlText(TxtTimes.Text) & "',"
            mSql &= "'" & SqlText(Name) & "',"
            mSql &= "'" & SqlText(ShowFormText(Text)) & "',"
            mSql &= "'" & SqlText(TxtDocno.Text) & "',"
            mSql &= "'" & SqlText(LbBookcode.Text) & "',"
            mSql &= "'" & SqlText(LbBookdes.Text) & "',"
            mSql &= "'" & SqlText(LbBookname.Text) & "',"
            mSql &= "'" & SqlText(LbBookacc.Text) & "',"
            mSql &= "" & TxtRecvdeposit.Value & ","
            mSql &= "" & TxtPaydeposit.Value & ","
            mSql &= "'N',"
            mSql &= "'" & SqlText(myUserCode) & "',"
            mSql &= "'" & SqlText(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '--------------------Accdatadetail Insert-----------------------------------
            'Debit
            mSql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
            ' Only one detail line, item 1, is written. It carries the receipt's account and its
            ' received and paid amounts unchanged.
            mSql &= " Values ('" & SqlText(mDocnoref) & "',"
            mSql &= "" & 1 & ","
            mSql &= "'" & SqlText(LbAcccode.Text) & "',"
            mSql &= "'" & SqlText(LbAccdes.Text) & "',"
            mSql &= "'" & SqlText(LbAcctype.Text) & "',"
            mSql &= "'" & SqlText(LbPaytype.Text) & "',"
            mSql &= "'" & SqlText(TxtPart.Text) & "',"
            mSql &= "" & TxtRecvdeposit.Value & ","
            mSql &= "" & TxtPaydeposit.Value & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            End If


            'Update Arcardhead
            Dim mTotalrecvdeposit As Decimal = 0.0
            ' Pass 0 recounts the card now on the form and pass 1 recounts the card read before
            ' the update.
            Dim mTotalpaydeposit As Decimal = 0.0
            ' The card the receipt was moved from is recounted too.
            Dim mRoomcodes() As String = {TxtRoomcode.Text, mOldRoomcode}
            Dim mArcarddocs() As String = {TxtArcarddoc.Text, mOldArcarddoc}
            For i As Integer = 0 To 1
            ' The second pass is skipped only when both the room and the card are unchanged. A
            ' change to either one makes both cards get recounted.
            If i = 1 AndAlso mOldRoomcode = TxtRoomcode.Text AndAlso mOldArcarddoc = TxtArcarddoc.Text Then Exit For
            mTotalrecvdeposit = 0
            mTotalpaydeposit = 0

            ' The update above is already visible inside this transaction, so the sums include the
            ' edited amounts.
            mSql = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
            mSql += " Where Roomcode='" & SqlText(mRoomcodes(i)) & "'  "
            mSql += " And Arcarddoc='" & SqlText(mArcarddocs(i)) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' SUM gives NULL when the card has no receipts left, so the totals stay 0. A card the
            ' receipt was moved away from can therefore drop to zero.
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Recvdeposits")) Then
                    mTotalrecvdeposit = mySqldr.Item("Recvdeposits")
                End If
                If Not IsDBNull(mySqldr.Item("Paydeposits")) Then
                    mTotalpaydeposit = mySqldr.Item("Paydeposits")
                End If
            End If
            mySqldr.Close()

            mSql = "Update Arcardhead Set "
            mSql += "Totalrecvdeposit=" & mTotalrecvdeposit & ","
            mSql += "Totalpaydeposit=" & mTotalpaydeposit & ","
            ' The balance is received minus paid. For example, 5000 received and 2000 paid give a
            ' Totaldepositmoney of 3000.
            mSql += "Totaldepositmoney=" & mTotalrecvdeposit - mTotalpaydeposit & " "

            mSql += " Where Roomcode='" & SqlText(mRoomcodes(i)) & "'  "
            mSql += " And Arcarddoc='" & SqlText(mArcarddocs(i)) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Next

            ' The log entry with action "E" is written on the same connection and inside the same
            ' transaction, so it is kept only if the edit commits.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Commit happens only after all the steps above succeed. Any exception before this
            ' point sends control to the rollback in Catch.
            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then
                ClearText()
            End If

            ' The form-level flag is set to "N" only after a successful commit.
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Any error from the rollback itself is swallowed, so the message already shown
                ' stays the original failure.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including the confirmation-free exits after the transaction
            ' starts. It returns the title to Add mode and closes the shared connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDel_Click(sender As Object, e As EventArgs) Handles ToolStripDel.Click
        ' The delete toolbar button runs DeleteData, which is defined elsewhere in this partial
        ' class.
        Call DeleteData()

    End Sub

End Class
