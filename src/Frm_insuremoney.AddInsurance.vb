' Saves a new insurance money record for a room card, posts a matching accounting entry, refreshes
' the card's insurance totals and writes a log row, all inside one database transaction. AddData
' first checks permission, required fields and user confirmation. It then builds a connection and
' command for the provider that myDatabasetype selects. Inside the transaction it checks for a
' duplicate document number, can take the next insurance number from the Docno counter table,
' inserts the Insuremoney row, numbers and inserts the accounting head and detail, then recomputes
' the card sums and logs the action. Every step reuses the form-level myConn, myCmd, myTr and
' mySqldr, so each reader is closed before the next command runs.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_insuremoney
    Inherits Form


    ''' <summary>
    ''' Writes one insurance entry together with its accounting and totals side effects; any
    ''' exception after the transaction starts rolls back every write made so far in it.
    ''' </summary>
    Private Sub AddData()


        Dim mRecCount As Integer
        Dim mSqlstr As String

        Dim mOleDbdr As OleDbDataReader
        Dim mOleTr As OleDbTransaction


        Dim mSqlDr As SqlDataReader
        Dim mSqlTr As SqlTransaction

        'MySql
        Dim mMyDr As MySqlDataReader
        Dim mMyTr As MySqlTransaction


        Dim mDocno As String
        Dim mSumrecvinsure As Decimal
        Dim mSumpayinsure As Decimal
        Dim mRunno As Integer
        Dim mCurno As Integer


        ' The add permission flag blocks the whole routine before any prompt or database work.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' A document number and a book code are both required; the book code is copied into the
        ' accounting head further down.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        mRecCount = 0
        If mRecCount > 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Nothing touches the database unless the user confirms with Yes.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Value 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL; the same index later
        ' chooses the matching log routine.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select


        mSqlstr = ""
        Try

            With myConn
                ' The shared connection may still be open from earlier work, so it is closed
                ' before the connection string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            ' Every later command sets Transaction = myTr, so the counter updates, inserts, total
            ' update and log all commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSqlstr = "Select * From  Insuremoney Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader

            End With
            ' HasRows reports whether the query returned any row at all, so a matching Docno means
            ' the number is already taken.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                ' Leaving here still runs Finally, and the transaction is never committed, so
                ' nothing from this call is saved.
                myConn.Close()
                Exit Sub
            End If

            mySqldr.Close()

            'Check otherdoc
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then

                    mSqlstr = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        mySqldr = .ExecuteReader

                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        ' The prefix is joined to the result of RunDigit applied to the stored
                        ' counter plus one; if Insuredocrun holds 41, the counter is written back
                        ' as 42.
                        TxtDocno.Text = Trim(mySqldr.Item("Insuredocref")) & RunDigit(mySqldr.Item("Insuredocrun") + 1)
                        mCurno = mySqldr.Item("Insuredocrun")
                        mCurno = mCurno + 1
                        ' The reader is closed before ExecuteNonQuery because the same connection
                        ' and command are reused for the update.
                        mySqldr.Close()

                        ' The update has no Where clause, so it sets the insurance counter on
                        ' every row of Docno.
                        mSqlstr = "Update Docno Set Insuredocrun = " & mCurno & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSqlstr
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .ExecuteNonQuery()
                        End With
                    End If

                    mySqldr.Close()


                End If
            End If


            ' Received and paid amounts and the date are placed directly into the SQL text, while
            ' the other fields are bound as parameters in the block below.
            mSqlstr = "Insert Into Insuremoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  " _
                & "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvinsure, Payinsure, " _
             & " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) " _
             & " Values (@Docno," _
             & "@Refdoc," _
             & "'" & CheckDate(TxtDays.DateTime) & "'," _
             & "@Times," _
           & "@Roomcode," _
           & "@Arcarddoc," _
          & "@Doccode," _
          & "@Doctitle," _
          & "@Docname," _
          & "@Docaddr1," _
          & "@Docaddr2," _
         & "@Doctel," _
         & "@Docemail," _
         & "@Docidcard," _
          & "@Docbranchcode," _
          & "@Part," _
          & "" & TxtRecvinsure.Value & "," _
           & "" & TxtPayinsure.Value & "," _
           & "@Acccode," _
            & "@Accdes," _
            & "@Acctype," _
            & "@Paytype," _
            & "@Comments," _
          & "@Usercode," _
          & "@Username)"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Refdoc", TxtRefdoc.Text)
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Doccode", TxtDoccode.Text)
                .Parameters.AddWithValue("@Doctitle", TxtDoctitle.Text)
                .Parameters.AddWithValue("@Docname", TxtDocname.Text)
                .Parameters.AddWithValue("@Docaddr1", TxtDocaddr1.Text)
                .Parameters.AddWithValue("@Docaddr2", TxtDocaddr2.Text)
                .Parameters.AddWithValue("@Doctel", TxtDoctel.Text)
                .Parameters.AddWithValue("@Docemail", TxtDocemail.Text)
                .Parameters.AddWithValue("@Docidcard", TxtDocidcard.Text)
                .Parameters.AddWithValue("@Docbranchcode", TxtDocbranchcode.Text)
                .Parameters.AddWithValue("@Part", TxtPart.Text)
                .Parameters.AddWithValue("@Acccode", LbAcccode.Text)
                .Parameters.AddWithValue("@Accdes", LbAccdes.Text)
                .Parameters.AddWithValue("@Acctype", LbAcctype.Text)
                .Parameters.AddWithValue("@Paytype", LbPaytype.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                ' A null user code or name is stored as an empty string.
                .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
                .Parameters.AddWithValue("@Username", If(myUserName, ""))
                .ExecuteNonQuery()
            End With

            '***************************************************
            '*** Save Acc Monthly ***
            '***************************************************
            mDocno = ""
            ' The accounting entry gets its own number from the Accdatadocref prefix and
            ' Accdatadocrun counter, taken the same way as the insurance number.
            mSqlstr = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                mySqldr = .ExecuteReader

            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mDocno = Trim(mySqldr.Item("Accdatadocref")) & RunDigit(mySqldr.Item("Accdatadocrun") + 1)
                mRunno = mySqldr.Item("Accdatadocrun")
                mRunno = mRunno + 1
                mySqldr.Close()

                ' As with the insurance counter, this unfiltered update advances Accdatadocrun on
                ' every Docno row inside the same transaction.
                mSqlstr = "Update Docno Set Accdatadocrun=" & mRunno & ""
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
            End If

            mySqldr.Close()

            ' The head row links back to the insurance record through Refdoc and Frmsrc, and its
            ' Accstatus starts as 'N'.
            mSqlstr = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, " _
                & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) " _
           & " Values (@Docno," _
           & "'" & CheckDate(TxtDays.DateTime) & "'," _
           & "@Times," _
            & "@Frmsrc," _
                  & "@Srcdoc," _
           & "@Refdoc," _
           & "@Bookcode," _
           & "@Bookdes," _
          & "@Bookname," _
          & "@Bookacc," _
          & "" & TxtRecvinsure.Value & "," _
           & "" & TxtPayinsure.Value & "," _
           & "'N'," _
          & "@Usercode," _
          & "@Username)"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' mDocno keeps the value set before the counter read unless Docno returned a row.
                .Parameters.AddWithValue("@Docno", mDocno)
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Frmsrc", Me.Name)
                .Parameters.AddWithValue("@Srcdoc", If(ShowFormText(Me.Text), ""))
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Parameters.AddWithValue("@Bookcode", LbBookcode.Text)
                .Parameters.AddWithValue("@Bookdes", LbBookdes.Text)
                .Parameters.AddWithValue("@Bookname", LbBookname.Text)
                .Parameters.AddWithValue("@Bookacc", LbBookacc.Text)
                .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
                .Parameters.AddWithValue("@Username", If(myUserName, ""))
                .ExecuteNonQuery()
            End With

            ' A single detail line, numbered 1, carries the same account fields and amounts as the
            ' insurance record.
            mSqlstr = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) " _
           & " Values (@Docno," _
           & "" & 1 & "," _
           & "@Acccode," _
           & "@Accdes," _
           & "@Acctype," _
             & "@Paytype," _
           & "@Part," _
           & "" & TxtRecvinsure.Value & "," _
           & "" & TxtPayinsure.Value & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", mDocno)
                .Parameters.AddWithValue("@Acccode", LbAcccode.Text)
                .Parameters.AddWithValue("@Accdes", LbAccdes.Text)
                .Parameters.AddWithValue("@Acctype", LbAcctype.Text)
                .Parameters.AddWithValue("@Paytype", LbPaytype.Text)
                .Parameters.AddWithValue("@Part", TxtPart.Text)
                .ExecuteNonQuery()
            End With

            '***************************************************
            '*** Updatetotalsu ***
            '***************************************************
            mSumrecvinsure = 0
            mSumpayinsure = 0
            ' The totals are recomputed over every Insuremoney row for this room and card, and the
            ' query runs inside the transaction, so the row inserted above is included.
            mSqlstr = "Select Sum(Recvinsure) As  Recvinsures, Sum(Payinsure) As Payinsures From Insuremoney "
            mSqlstr = mSqlstr & " Where Roomcode=@Roomcode  "
            mSqlstr = mSqlstr & " And Arcarddoc=@Arcarddoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader

            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Recvinsures")) Then
                    mSumrecvinsure = mySqldr.Item("Recvinsures")
                End If
                If Not IsDBNull(mySqldr.Item("Payinsures")) Then
                    mSumpayinsure = mySqldr.Item("Payinsures")
                End If
            End If

            mySqldr.Close()

            mSqlstr = "Update Arcardhead Set "
            mSqlstr = mSqlstr & "Totalrecvinsure=" & mSumrecvinsure & ","
            mSqlstr = mSqlstr & "Totalpayinsure=" & mSumpayinsure & ","
            ' The net insurance balance is receipts minus payments; 5000 received and 1200 paid
            ' gives a Totalinsuremoney of 3800.
            mSqlstr = mSqlstr & "Totalinsuremoney=" & mSumrecvinsure - mSumpayinsure & " "
            mSqlstr = mSqlstr & " Where Roomcode=@Roomcode  "
            mSqlstr = mSqlstr & " And Arcarddoc=@Arcarddoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
            End With
            ' The shared command's parameters are cleared before it is passed to the log routine.
            myCmd.Parameters.Clear()
            '***************************************************
            Select Case myDatabasetype
                Case 0
                    ' The log call receives the open connection, command and transaction, so its
                    ' "A" entry for this document number is committed or rolled back with the
                    ' rest.
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' Commit happens only after every step above has succeeded.
            myTr.Commit()

            myConn.Close()
            If myClearText = "Y" Then ClearText()

            ' The per-entry numbering flag is reset only after a successful save, so the next add
            ' does not take a new number unless the flag is set again.
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try

                ' The rollback is wrapped in its own Try so that a failing rollback cannot raise a
                ' second error from the handler.
                myTr.Rollback()

            Catch

            End Try

            Exit Sub
        Finally
            ' Finally runs on every exit, including the duplicate number case, so the caption is
            ' always reset to Add mode and the connection closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
End Class
