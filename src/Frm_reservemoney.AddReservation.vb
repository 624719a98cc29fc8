' Saves a new reserve-money record from the form's fields and posts a matching accounting entry,
' all inside one database transaction. AddData validates the input and asks for confirmation. It
' then builds a connection and command for the provider chosen by myDatabasetype and shares them,
' with the transaction in myTr, across every step. The steps run in order: check for a duplicate
' document number, optionally take the next number from the Docno table, insert Reservemoney, take
' an accounting number and insert Accdatahead and Accdatadetail, recompute the Arcardhead reserve
' totals, write a log row, and commit. Any exception rolls the transaction back, and the Finally
' block always resets the caption and closes the connection.
Imports System.Drawing.Printing
Imports System.Linq
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports System.Management

Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form


#Region "Method"
    ''' <summary>
    ''' Writes one reservation and its accounting entry, or nothing. Every database step uses the
    ''' shared myConn, myCmd and myTr, so the steps must stay in this order and inside the single
    ''' transaction opened below.
    ''' </summary>
    Private Sub AddData()
        Dim I As Integer
        Dim SqlStr As String
        Dim mySqlReader As OleDb.OleDbDataReader
        Dim myTran As OleDb.OleDbTransaction
        Dim mySqlReaderSQL As SqlClient.SqlDataReader
        Dim myTranSQL As SqlClient.SqlTransaction
        Dim mySqlReaderMySQL As MySql.Data.MySqlClient.MySqlDataReader
        Dim myTranMySQL As MySql.Data.MySqlClient.MySqlTransaction
        Dim mDocno As String
        Dim mRecvreserve As Decimal
        Dim mPayreserve As Decimal

        Dim mRundocno As Integer
        Dim mRundocno1 As Integer

        ' When adding is not allowed the method returns silently, with no message shown.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' A book code is required because it is written into Accdatahead further down.
        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The document number must not be blank, even when auto-numbering will replace it later in
        ' the method.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        I = 0
        If I > 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No exits before any connection or command object is created, so the Finally
        ' block below is not reached.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The values 0, 1 and 2 choose OleDb, SQL Server and MySQL objects. The same values later
        ' choose the matching log routine and the casts passed to it.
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
        SqlStr = ""

        Try
            With myConn
                ' Any open connection is closed first so the connection string can be assigned and
                ' the connection reopened cleanly.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'เริ่มต้น Transaction
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '==============================================
            ' Check Duplicate Record
            '==============================================
            SqlStr = "Select * From  Reservemoney "
            ' The duplicate check runs inside the new ReadCommitted transaction, on the same
            ' connection as the inserts that follow.
            SqlStr = SqlStr & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row, and HasRows is true if any Reservemoney row already
            ' carries this document number.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' On a duplicate the method leaves without committing. The Exit Sub still passes
                ' through Finally, which resets the caption and closes the connection again.
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
                ' A number is drawn from the counter only when both myRunDoc and mChkrundoc are
                ' "Y". mChkrundoc is set back to "N" after a successful save.
                If myRunDoc = "Y" Then
                    If mChkrundoc = "Y" Then
                        SqlStr = "Select * From Docno"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = SqlStr
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            ' The new number is the trimmed Reservedocref prefix followed by
                            ' RunDigit of the counter plus one. For example, a stored counter of
                            ' 41 gives the prefix joined to RunDigit(42). It overwrites whatever
                            ' the user typed.
                            TxtDocno.Text = Trim(CType(mySqldr("Reservedocref"), String)) & RunDigit(mySqldr("Reservedocrun") + 1)
                            mRundocno = CType(mySqldr("Reservedocrun"), Integer)
                            mRundocno = mRundocno + 1
                            mySqldr.Close()
                            ' The incremented counter is written back inside the same transaction,
                            ' so a later rollback also undoes this increment.
                            SqlStr = "Update Docno Set Reservedocrun=" & mRundocno & ""
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = SqlStr
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        ' This second Close covers the case where Docno had no row and the reader
                        ' was still open.
                        mySqldr.Close()
                    End If
                End If

                '==============================================
                ' Insert Reservemoney
                '==============================================
                SqlStr = "Insert Into Reservemoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                SqlStr = SqlStr & "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvreserve, Payreserve, "
                SqlStr = SqlStr & " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                SqlStr = SqlStr & " Values (@Docno,"
                SqlStr = SqlStr & "@Refdoc,"
                SqlStr = SqlStr & "@Days,"
                SqlStr = SqlStr & "@Times,"
                SqlStr = SqlStr & "@Roomcode,"
                SqlStr = SqlStr & "@Arcarddoc,"
                SqlStr = SqlStr & "@Doccode,"
                SqlStr = SqlStr & "@Doctitle,"
                SqlStr = SqlStr & "@Docname,"
                SqlStr = SqlStr & "@Docaddr1,"
                SqlStr = SqlStr & "@Docaddr2,"
                SqlStr = SqlStr & "@Doctel,"
                SqlStr = SqlStr & "@Docemail,"
                SqlStr = SqlStr & "@Docidcard,"
                SqlStr = SqlStr & "@Docbranchcode,"
                SqlStr = SqlStr & "@Part,"
                ' The received and paid amounts are placed into the SQL text as literals while the
                ' other columns use parameters. The Values list must stay in the same order as the
                ' column list.
                SqlStr = SqlStr & "" & TxtRecvreserve.Value & ","
                SqlStr = SqlStr & "" & TxtPayreserve.Value & ","
                SqlStr = SqlStr & "@Acccode,"
                SqlStr = SqlStr & "@Accdes,"
                SqlStr = SqlStr & "@Acctype,"
                SqlStr = SqlStr & "@Paytype,"
                SqlStr = SqlStr & "@Comments,"
                SqlStr = SqlStr & "@Usercode,"
                SqlStr = SqlStr & "@Username)"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    ' Parameters are added in the same order as their placeholders appear. OleDb
                    ' binds by position rather than by name, so reordering these lines would
                    ' misplace values under provider 0.
                    .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    .Parameters.AddWithValue("@Refdoc", TxtRefdoc.Text)
                    .Parameters.AddWithValue("@Days", CheckDate(TxtDays.DateTime))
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
                '==============================================
                ' End Insert Reservemoney
                '==============================================

                '==============================================
                ' Insert Accdatahead
                '==============================================
                mDocno = ""

                ' The accounting document number is drawn from the same Docno row on every save,
                ' regardless of the myRunDoc setting.
                SqlStr = "Select * From Docno"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' If Docno has no row, mDocno stays an empty string and both accounting inserts
                ' below use that value.
                If mySqldr.HasRows = True Then
                    ' For example, an Accdatadocrun of 7 yields the Accdatadocref prefix joined to
                    ' RunDigit(8), and 8 is stored back as the new counter.
                    mDocno = Trim(CType(mySqldr("Accdatadocref"), String)) & RunDigit(mySqldr("Accdatadocrun") + 1)
                    mRundocno1 = mySqldr("Accdatadocrun")
                    mRundocno1 = mRundocno1 + 1
                    mySqldr.Close()
                    SqlStr = "Update Docno Set Accdatadocrun=" & mRundocno1 & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                mySqldr.Close()

                ' The accounting header points back to the reservation through Refdoc, which holds
                ' the possibly renumbered TxtDocno.Text. It records its source form in Frmsrc and
                ' Srcdoc and is inserted with Accstatus 'N'.
                SqlStr = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
                SqlStr = SqlStr & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
                SqlStr = SqlStr & " Values (@Docno,"
                SqlStr = SqlStr & "@Days,"
                SqlStr = SqlStr & "@Times,"
                SqlStr = SqlStr & "@Frmsrc,"
                SqlStr = SqlStr & "@Srcdoc,"
                SqlStr = SqlStr & "@Refdoc,"
                SqlStr = SqlStr & "@Bookcode,"
                SqlStr = SqlStr & "@Bookdes,"
                SqlStr = SqlStr & "@Bookname,"
                SqlStr = SqlStr & "@Bookacc,"
                SqlStr = SqlStr & "" & TxtRecvreserve.Value & ","
                SqlStr = SqlStr & "" & TxtPayreserve.Value & ","
                SqlStr = SqlStr & "'N',"
                SqlStr = SqlStr & "@Usercode,"
                SqlStr = SqlStr & "@Username)"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Docno", mDocno)
                    .Parameters.AddWithValue("@Days", CheckDate(TxtDays.DateTime))
                    .Parameters.AddWithValue("@Times", TxtTimes.Text)
                    ' Frmsrc stores the form's Name, while Srcdoc stores the caption after it
                    ' passes through ShowFormText.
                    .Parameters.AddWithValue("@Frmsrc", Me.Name)
                    .Parameters.AddWithValue("@Srcdoc", ShowFormText(Me.Text))
                    .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                    .Parameters.AddWithValue("@Bookcode", LbBookcode.Text)
                    .Parameters.AddWithValue("@Bookdes", LbBookdes.Text)
                    .Parameters.AddWithValue("@Bookname", LbBookname.Text)
                    .Parameters.AddWithValue("@Bookacc", LbBookacc.Text)
                    .Parameters.AddWithValue("@Usercode", myUserCode)
                    .Parameters.AddWithValue("@Username", myUserName)
                    .ExecuteNonQuery()
                End With
                '==============================================
                ' End Insert Accdatahead
                '==============================================

                '==============================================
                ' Insert Accdatadetail
                '==============================================
                SqlStr = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                SqlStr = SqlStr & " Values (@Docno,"
                ' Exactly one detail line is written for each reservation, with item number 1. It
                ' carries the same account fields and amounts as the reservation row.
                SqlStr = SqlStr & "" & CType(1, Integer) & ","
                SqlStr = SqlStr & "@Acccode,"
                SqlStr = SqlStr & "@Accdes,"
                SqlStr = SqlStr & "@Acctype,"
                SqlStr = SqlStr & "@Paytype,"
                SqlStr = SqlStr & "@Part,"
                SqlStr = SqlStr & "" & TxtRecvreserve.Value & ","
                SqlStr = SqlStr & "" & TxtPayreserve.Value & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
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
                '==============================================
                ' End Insert Accdatadetail
                '==============================================

                '==============================================
                ' Update Arcardhead
                '==============================================
                mRecvreserve = 0
                mPayreserve = 0
                ' The totals are recomputed from every Reservemoney row for this room and
                ' Arcarddoc, not added to incrementally. The row inserted above is visible here
                ' because the read runs in the same transaction.
                SqlStr = "Select Sum(Recvreserve) As Recvreserves, Sum(Payreserve) As Payreserves From Reservemoney "
                SqlStr = SqlStr & " Where Roomcode=@Roomcode  "
                SqlStr = SqlStr & " And Arcarddoc=@Arcarddoc  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' A NULL sum leaves the matching total at 0 instead of failing the conversion
                    ' to Decimal.
                    If IsDBNull(mySqldr("Recvreserves")) = False Then
                        mRecvreserve = CType(mySqldr("Recvreserves"), Decimal)
                    End If
                    If IsDBNull(mySqldr("Payreserves")) = False Then
                        mPayreserve = CType(mySqldr("Payreserves"), Decimal)
                    End If
                End If
                mySqldr.Close()

                SqlStr = "Update Arcardhead Set "
                SqlStr = SqlStr & "Totalrecvreserve=" & mRecvreserve & ","
                SqlStr = SqlStr & "Totalpayreserve=" & mPayreserve & ","
                ' The net reserve is received minus paid. For example, sums of 5000 and 1500 store
                ' 3500 in Totalreservemoney.
                SqlStr = SqlStr & "Totalreservemoney=" & (mRecvreserve - mPayreserve) & " "
                SqlStr = SqlStr & " Where Roomcode=@Roomcode  "
                SqlStr = SqlStr & " And Arcarddoc=@Arcarddoc  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    .ExecuteNonQuery()
                    ' The parameters are cleared so the shared command does not carry them into
                    ' the log routine that receives it next.
                    .Parameters.Clear()
                End With
                '==============================================
                ' End Update Arcardhead
                '==============================================

                Select Case myDatabasetype
                    ' The log row is written through the same connection, command and transaction,
                    ' so it commits or rolls back together with the data rows.
                    Case 0
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                    Case 1
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                    Case 2
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), CType(myTr, MySql.Data.MySqlClient.MySqlTransaction))

                End Select
                ' The commit is the only point where the reservation, the accounting rows, the
                ' counter increments, the totals and the log become permanent together.
                myTr.Commit()
                myConn.Close()

                ' The form is cleared only when myClearText is "Y". Resetting mChkrundoc means the
                ' next save keeps the typed number unless the flag is set to "Y" again.
                If myClearText = "Y" Then ClearText()
                mChkrundoc = "N"

            End If
        Catch ex As Exception
            ' Trap error if any.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback has its own Try so a failure here is swallowed and the Finally block
            ' still runs.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs after success, after the duplicate exit and after errors, so the
            ' caption always returns to Add mode and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub


#End Region


End Class
