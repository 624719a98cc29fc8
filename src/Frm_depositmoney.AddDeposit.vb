' Saves a new deposit document and posts it to the accounting tables. AddData first checks
' permission and the required fields and asks the user to confirm. It then opens a connection for
' the configured database type and does all of its reads and writes in one ReadCommitted
' transaction: a duplicate check, optional running-number assignment, the deposit insert, the
' accounting header and detail, and the room/card deposit totals. The form-level myConn, myCmd,
' myTr and mySqldr are reused for every step, so each reader must be closed before the next
' command runs on the same connection.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    Private Sub AddData()
        ' When the add permission flag is "N", the method returns quietly without showing a
        ' message.
        If mCanadd = "N" Then Exit Sub
        ' The document number box must be non-empty even when a running number will replace its
        ' text further down.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A book code is required because it is written into the accounting header later on.
        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim I As Integer = 0
        If I > 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Answering No returns before any connection is opened, so nothing is changed.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The provider classes follow myDatabasetype, and the same myStrConn is applied whichever
        ' provider is chosen.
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
        Dim Sql As String = ""
        Try
            With myConn
                ' An open connection is closed first because ADO.NET does not allow
                ' ConnectionString to be changed while the connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every later command joins this transaction, so the counters, deposit row, accounting
            ' rows, totals and log either all commit or all roll back.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Sql = "Select * From  Depositmoney Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' When a row with the same Docno already exists, the method stops. Because the Exit
            ' Sub is inside the Try, the Finally block still resets the caption and closes the
            ' connection.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader is closed here because the next command runs on the same connection.
            mySqldr.Close()

            ' A running number is assigned only when the global setting and mChkrundoc are both
            ' "Y". mChkrundoc is set back to "N" after a successful commit.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    Sql = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The new number is the trimmed prefix joined to RunDigit of the next
                        ' counter. For example, with Depositdocrun 41 the prefix is followed by
                        ' RunDigit(42), and the stored counter becomes 42.
                        TxtDocno.Text = Trim(mySqldr.Item("Depositdocref")) & RunDigit(mySqldr.Item("Depositdocrun") + 1)
                        I = CInt(mySqldr.Item("Depositdocrun"))
                        I = I + 1
                        mySqldr.Close()

                        ' This update has no Where clause, so every Docno row receives the new
                        ' counter; the code reads Docno as one settings row.
                        Sql = "Update Docno Set Depositdocrun=" & I & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Sql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' This second Close covers the case where Docno returned no rows and the
                    ' reader is still open.
                    mySqldr.Close()
                End If
            End If

            ' The date goes in as the CheckDate text and both amounts go in as literal values;
            ' every other field is bound as a parameter.
            Sql = "Insert Into Depositmoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  " & _
            "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvdeposit, Paydeposit, " & _
            " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) " & _
            " Values (@Docno," & _
            "@Refdoc," & _
            "'" & CheckDate(TxtDays.DateTime) & "'," & _
            "@Times," & _
            "@Roomcode," & _
            "@Arcarddoc," & _
            "@Doccode," & _
            "@Doctitle," & _
            "@Docname," & _
            "@Docaddr1," & _
            "@Docaddr2," & _
            "@Doctel," & _
            "@Docemail," & _
            "@Docidcard," & _
            "@Docbranchcode," & _
            "@Part," & _
            "" & TxtRecvdeposit.Value & "," & _
            "" & TxtPaydeposit.Value & "," & _
            "@Acccode," & _
            "@Accdes," & _
            "@Acctype," & _
            "@Paytype," & _
            "@Comments," & _
            "@Usercode," & _
            "@Username)"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' TxtDocno is read again at this point, so a running number assigned above is the
                ' one that gets saved.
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
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Username", myUserName)
                .ExecuteNonQuery()
            End With

            ' The accounting document takes its own number from the Accdatadocrun counter, and
            ' that counter is advanced whether or not running deposit numbers are enabled.
            Dim GenDocno As String = ""

            Sql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' This works like the deposit counter. For example, with Accdatadocrun 9 the
                ' number is the prefix followed by RunDigit(10), and the counter is updated to 10.
                GenDocno = Trim(mySqldr.Item("Accdatadocref")) & RunDigit(mySqldr.Item("Accdatadocrun") + 1)
                I = CInt(mySqldr.Item("Accdatadocrun"))
                I = I + 1
                mySqldr.Close()

                Sql = "Update Docno Set Accdatadocrun=" & I & ""
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .ExecuteNonQuery()
                End With
            End If
            mySqldr.Close()

            ' The header links back to the deposit through Refdoc (the deposit Docno) and records
            ' this form's Name as Frmsrc. Its totals equal this deposit's received and paid
            ' amounts, and Accstatus starts as 'N'.
            Sql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, " & _
            " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) " & _
            " Values (@Docno," & _
            "'" & CheckDate(TxtDays.DateTime) & "'," & _
            "@Times," & _
            "@Frmsrc," & _
            "@Srcdoc," & _
            "@Refdoc," & _
            "@Bookcode," & _
            "@Bookdes," & _
            "@Bookname," & _
            "@Bookacc," & _
            "" & TxtRecvdeposit.Value & "," & _
            "" & TxtPaydeposit.Value & "," & _
            "'N'," & _
            "@Usercode," & _
            "@Username)"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", GenDocno)
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Frmsrc", Me.Name)
                .Parameters.AddWithValue("@Srcdoc", ShowFormText(Text))
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Parameters.AddWithValue("@Bookcode", LbBookcode.Text)
                .Parameters.AddWithValue("@Bookdes", LbBookdes.Text)
                .Parameters.AddWithValue("@Bookname", LbBookname.Text)
                .Parameters.AddWithValue("@Bookacc", LbBookacc.Text)
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Username", myUserName)
                .ExecuteNonQuery()
            End With

            ' There is a single detail line, item 1, carrying the same account and amounts, so the
            ' detail matches the header totals.
            Sql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) " & _
            " Values (@Docno," & _
            "" & 1 & "," & _
            "@Acccode," & _
            "@Accdes," & _
            "@Acctype," & _
            "@Paytype," & _
            "@Part," & _
            "" & TxtRecvdeposit.Value & "," & _
            "" & TxtPaydeposit.Value & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", GenDocno)
                .Parameters.AddWithValue("@Acccode", LbAcccode.Text)
                .Parameters.AddWithValue("@Accdes", LbAccdes.Text)
                .Parameters.AddWithValue("@Acctype", LbAcctype.Text)
                .Parameters.AddWithValue("@Paytype", LbPaytype.Text)
                .Parameters.AddWithValue("@Part", TxtPart.Text)
                .ExecuteNonQuery()
            End With

            ' Both totals default to 0, so a NULL sum still writes 0 to Arcardhead.
            Dim mRecvdeposit As Decimal = 0
            Dim mPaydeposit As Decimal = 0
            'รวมเงินฝากทั้งหมด
            Sql = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
            ' The sums include the row inserted above, because a command inside the same
            ' transaction sees that transaction's own writes.
            Sql = Sql & " Where Roomcode=@Roomcode  "
            Sql = Sql & " And Arcarddoc=@Arcarddoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An aggregate query returns one row even when nothing matches; in that case its sums
            ' are NULL, which is why each one is checked with IsDBNull.
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvdeposits")) = False Then
                    mRecvdeposit = mySqldr.Item("Recvdeposits")
                End If
                If IsDBNull(mySqldr.Item("Paydeposits")) = False Then
                    mPaydeposit = mySqldr.Item("Paydeposits")
                End If
            End If
            mySqldr.Close()

            ' The card totals are recomputed from the sums. For example, received 5000 and paid
            ' 1200 give Totaldepositmoney 3800.
            Sql = "Update Arcardhead Set "
            Sql = Sql & "Totalrecvdeposit=" & mRecvdeposit & ","
            Sql = Sql & "Totalpaydeposit=" & mPaydeposit & ","
            Sql = Sql & "Totaldepositmoney=" & mRecvdeposit - mPaydeposit & " "
            Sql = Sql & " Where Roomcode=@Roomcode  "
            Sql = Sql & " And Arcarddoc=@Arcarddoc  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The log entry uses action "A" and the final document number. It is written inside
            ' the transaction, so it rolls back together with the data.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' The commit is the only point where the changes made above become permanent.
            myTr.Commit()
            myConn.Close()

            ' The fields are cleared only after a successful commit, so after an error the user's
            ' input stays on screen.
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"
        Catch ex As Exception
            ' On any error the user sees the message and the transaction is rolled back. The inner
            ' Try keeps a failed rollback, for example when the error happened before
            ' BeginTransaction, from escaping the handler.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The Finally block runs on every path, including the duplicate exit and errors, so
            ' the caption always returns to Add mode. Calling Close on an already closed ADO.NET
            ' connection has no effect.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

End Class
