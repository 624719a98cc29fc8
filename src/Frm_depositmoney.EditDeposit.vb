Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_depositmoney

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Nothing becomes empty text.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        value = value.Replace("'", "''")
        ' MySQL also treats a backslash as an escape inside string literals, so C:\x becomes
        ' C:\\x. Access and SQL Server keep backslashes as written.
        If myDatabasetype = 2 Then
            value = value.Replace("\", "\\")
        End If
        Return value
    End Function

    Private Sub EditData()

        If mCanedit = "N" Then
            Exit Sub
        End If

        ' The receipt number and the book code are both required before the user is asked to
        ' confirm.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub
        End If

        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Any other database type leaves myConn and myCmd as they were before this call.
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

        Dim mComment As String = ""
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
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below runs in this transaction, so the receipt, its journal, the card
            ' totals and the log commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mComment = "Select * From Depositmoney "
            mComment += " Where Docno='" & SqlText(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' Nothing has been written yet, so leaving here changes no data.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mOldRoomcode = Convert.ToString(mySqldr.Item("Roomcode"))
            mOldArcarddoc = Convert.ToString(mySqldr.Item("Arcarddoc"))
            ' The reader must be closed before the next command runs on the same connection.
            mySqldr.Close()


            mComment = "Update  Depositmoney Set "
            mComment += "Refdoc='" & SqlText(TxtRefdoc.Text) & "',"
            mComment += "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mComment += "Times='" & SqlText(TxtTimes.Text) & "',"
            mComment += "Roomcode='" & SqlText(TxtRoomcode.Text) & "',"
            mComment += "Arcarddoc='" & SqlText(TxtArcarddoc.Text) & "',"
            mComment += "Doccode='" & SqlText(TxtDoccode.Text) & "',"
            mComment += "Doctitle='" & SqlText(TxtDoctitle.Text) & "',"
            mComment += "Docname='" & SqlText(TxtDocname.Text) & "',"
            mComment += "Docaddr1='" & SqlText(TxtDocaddr1.Text) & "',"
            mComment += "Docaddr2='" & SqlText(TxtDocaddr2.Text) & "',"
            mComment += "Doctel='" & SqlText(TxtDoctel.Text) & "',"
            mComment += "Docemail='" & SqlText(TxtDocemail.Text) & "',"
            mComment += "Docidcard='" & SqlText(TxtDocidcard.Text) & "',"
            mComment += "Docbranchcode='" & SqlText(TxtDocbranchcode.Text) & "',"
            mComment += "Part='" & SqlText(TxtPart.Text) & "',"
            mComment += "Recvdeposit=" & TxtRecvdeposit.Value & ","
            mComment += "Paydeposit=" & TxtPaydeposit.Value & ","
            mComment += "Acccode='" & SqlText(LbAcccode.Text) & "',"
            mComment += "Accdes='" & SqlText(LbAccdes.Text) & "',"
            mComment += "Acctype='" & SqlText(LbAcctype.Text) & "',"
            mComment += "Paytype='" & SqlText(LbPaytype.Text) & "',"
            mComment += "Comments='" & SqlText(TxtComments.Text) & "',"
            mComment += "Usercode='" & SqlText(myUserCode) & "',"
            mComment += "Username='" & SqlText(myUserName) & "' "
            mComment += " Where Docno='" & SqlText(TxtDocno.Text) & "'  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ข้อมูล Accdatahead , Accdatadetail
            Dim mDocnoref As String = ""

            ' The journal entry is linked to the receipt by Refdoc. Its own Docno is kept so the
            ' rebuilt entry keeps the same number.
            mComment = "Select * From Accdatahead Where Refdoc ='" & SqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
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
            mComment = "Delete From Accdatahead "
            ' Head and detail rows are deleted and reinserted rather than updated, so no detail
            ' line from the old amounts or accounts survives.
            mComment += " Where Docno='" & SqlText(mDocnoref) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mComment = "Delete From Accdatadetail "
            mComment += " Where Docno='" & SqlText(mDocnoref) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '------------------Accdatahead Insert----------------------------------------------------
            mComment = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            mComment &= " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            mComment &= " Values ('" & SqlText(mDocnoref) & "',"
            mComment &= "'" & CheckDate(TxtDays.DateTime) & "',"
            mComment &= "'" & SqlText(TxtTimes.Text) & "',"
            ' Frmsrc records the form's Name and Srcdoc its caption, so the entry can be traced
            ' back to this form.
            mComment &= "'" & SqlText(Name) & "',"
            mComment &= "'" & SqlText(ShowFormText(Text)) & "',"
            mComment &= "'" & SqlText(TxtDocno.Text) & "',"
            mComment &= "'" & SqlText(LbBookcode.Text) & "',"
            mComment &= "'" & SqlText(LbBookdes.Text) & "',"
            mComment &= "'" & SqlText(LbBookname.Text) & "',"
            mComment &= "'" & SqlText(LbBookacc.Text) & "',"
            mComment &= "" & TxtRecvdeposit.Value & ","
            mComment &= "" & TxtPaydeposit.Value & ","
            ' The rebuilt head always starts with Accstatus 'N', whatever the old head held.
            mComment &= "'N',"
            mComment &= "'" & SqlText(myUserCode) & "',"
            mComment &= "'" & SqlText(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '--------------------Accdatadetail Insert-----------------------------------
            'Debit
            mComment = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
            mComment &= " Values ('" & SqlText(mDocnoref) & "',"
            ' The entry gets one detail line, item 1, carrying both the received and the paid
            ' amount.
            mComment &= "" & 1 & ","
            mComment &= "'" & SqlText(LbAcccode.Text) & "',"
            mComment &= "'" & SqlText(LbAccdes.Text) & "',"
            mComment &= "'" & SqlText(LbAcctype.Text) & "',"
            mComment &= "'" & SqlText(LbPaytype.Text) & "',"
            mComment &= "'" & SqlText(TxtPart.Text) & "',"
            mComment &= "" & TxtRecvdeposit.Value & ","
            mComment &= "" & TxtPaydeposit.Value & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            End If


            'Update Arcardhead
            Dim mTotalrecvdeposit As Decimal = 0.0
            Dim mTotalpaydeposit As Decimal = 0.0
            ' The card the receipt was moved from is recounted too.
            Dim mRoomcodes() As String = {TxtRoomcode.Text, mOldRoomcode}
            Dim mArcarddocs() As String = {TxtArcarddoc.Text, mOldArcarddoc}
            For i As Integer = 0 To 1
            If i = 1 AndAlso mOldRoomcode = TxtRoomcode.Text AndAlso mOldArcarddoc = TxtArcarddoc.Text Then Exit For
            mTotalrecvdeposit = 0
            mTotalpaydeposit = 0

            ' This reads inside the same transaction, so the sums already include the receipt just
            ' updated.
            mComment = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
            mComment += " Where Roomcode='" & SqlText(mRoomcodes(i)) & "'  "
            mComment += " And Arcarddoc='" & SqlText(mArcarddocs(i)) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' SUM over no matching rows gives one row of NULLs, so a NULL leaves the total at 0.
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Recvdeposits")) Then
                    mTotalrecvdeposit = mySqldr.Item("Recvdeposits")
                End If
                If Not IsDBNull(mySqldr.Item("Paydeposits")) Then
                    mTotalpaydeposit = mySqldr.Item("Paydeposits")
                End If
            End If
            mySqldr.Close()

            mComment = "Update Arcardhead Set "
            mComment += "Totalrecvdeposit=" & mTotalrecvdeposit & ","
            mComment += "Totalpaydeposit=" & mTotalpaydeposit & ","
            ' The net deposit is received minus paid. For example, receipts of 5000/0 and 0/2000
            ' give totals of 5000 and 2000, and 3000 held.
            mComment += "Totaldepositmoney=" & mTotalrecvdeposit - mTotalpaydeposit & " "

            mComment += " Where Roomcode='" & SqlText(mRoomcodes(i)) & "'  "
            mComment += " And Arcarddoc='" & SqlText(mArcarddocs(i)) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mComment
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Next

            ' The log row joins the transaction, so an edit is logged only if it commits. "E"
            ' marks an edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then
                ClearText()
            End If

            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback can itself throw, for example if the connection has dropped. That second
            ' error is ignored because the first one was already shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on success, failure and the early exit for a missing receipt. The form
            ' always returns to Add mode and the connection is closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDel_Click(sender As Object, e As EventArgs) Handles ToolStripDel.Click
        Call DeleteData()

    End Sub

End Class
