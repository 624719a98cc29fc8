' Saves a new "other" billing document and its matching accounting entry in one database
' transaction. AddData checks the form, asks the user to confirm, and then opens a connection for
' the configured provider. It rejects a document number that already exists, optionally assigns
' running numbers from the Docno table, and writes the billing header, the accounting header and,
' for each grid row with an account code, one billing detail row and one accounting detail row. It
' then writes an audit log entry and commits. SqlParam adds each value as a parameter on the
' shared myCmd and returns the placeholder text, so the parameters must be cleared before each new
' statement is built.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    Private Sub AddData()

        Dim I As Integer
        Dim StrSql1 As String
        Dim I1 As Integer
        Dim I2 As Integer
        Dim MyDataReader2 As OleDb.OleDbDataReader
        Dim MyTransaction2 As OleDb.OleDbTransaction
        Dim MyDataReader3 As SqlClient.SqlDataReader
        Dim MyTransaction3 As SqlClient.SqlTransaction
        Dim MyDataReader4 As MySqlDataReader
        Dim MyTransaction4 As MySqlTransaction

        Dim StrDocnoold As String

        ' When adding is not allowed, the method returns silently without any message.
        If mCanadd = "N" Then Exit Sub

        ' Each of these checks shows its own warning and returns before any connection is opened,
        ' so nothing is written.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(TxtTaxdoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Counts the rows that have a non-blank account code. A grid whose rows all have a blank
        ' Acccode gets the same warning as an empty grid, because no detail lines would be saved.
        Dim chkmaster As Integer = 0
        For I = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(I, GridView.Columns("Acccode")) <> "" Then chkmaster = chkmaster + 1
        Next
        If chkmaster = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' Answering No here stops the save before any connection is made.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Picks the provider by myDatabasetype: 0 uses OleDb, 1 uses SQL Server and 2 uses MySQL.
        ' Any other value leaves myConn and myCmd as they already were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = OleDb.OleDbType.Empty
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = SqlDbType.BigInt
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = MySqlDbType.Decimal
        End Select

        StrSql1 = ""
        Try

            With myConn
                ' The connection string can only be set on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' SqlParam names each parameter from the current parameter count, so leftover
            ' parameters from an earlier statement would shift the names and the positional "?"
            ' slots.
            myCmd.Parameters.Clear()
            ' Looks for a billing of the same kind, with Refdoctype '2' as inserted below, that
            ' already uses the number typed on the form.
            StrSql1 = "Select * From Billinghead Where Docno=" & SqlParam(TxtDocno.Text) & " "
            StrSql1 = StrSql1 & " And Refdoctype='2' "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql1
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' If a row is found, the save stops here. The reader and connection are closed, and
            ' the Finally block closes the connection again harmlessly.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            myCmd.Parameters.Clear()
            ' The transaction starts only after the duplicate check. All counter updates, inserts
            ' and the log entry after this point are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' With running numbers on, the typed document number is replaced by the prefix plus
            ' the next counter value. For example, if Billingdocrun is 41, the number becomes the
            ' prefix followed by RunDigit(42) and the counter is stored as 42. The duplicate check
            ' above used the number that was typed, not this new one.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    StrSql1 = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql1
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtDocno.Text = Trim(mySqldr.Item("Billingdocref")) & RunDigit(mySqldr.Item("Billingdocrun") + 1)
                        I = mySqldr.Item("Billingdocrun")
                        I = I + 1
                        ' The reader has to be closed before ExecuteNonQuery can run on the same
                        ' connection. The second Close after the If covers the case where Docno
                        ' has no row.
                        mySqldr.Close()
                        ' The update has no Where clause, so Docno is treated as a single row of
                        ' counters.
                        StrSql1 = "Update Docno Set Billingdocrun=" & I & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql1
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If


            If myRunDoc = "Y" Then
                If mChkruntax = "Y" Then
                    StrSql1 = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql1
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' A tax type whose first character is "3" draws from the Temp counter. Any
                        ' other tax type draws from the Tax counter. In both cases the counter is
                        ' advanced the same way as the document counter.
                        If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                            TxtTaxdoc.Text = mySqldr.Item("Tempdocref") & RunDigit(mySqldr.Item("Tempdocrun") + 1)
                            I = mySqldr.Item("Tempdocrun")
                            I = I + 1
                            mySqldr.Close()
                            StrSql1 = "Update Docno Set Tempdocrun=" & I & ""
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = StrSql1
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            TxtTaxdoc.Text = mySqldr.Item("Taxdocref") & RunDigit(mySqldr.Item("Taxdocrun") + 1)
                            I = mySqldr.Item("Taxdocrun")
                            I = I + 1
                            mySqldr.Close()
                            StrSql1 = "Update Docno Set Taxdocrun=" & I & ""
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = StrSql1
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    End If
                    mySqldr.Close()
                End If
            End If

            ' Builds the billing header insert. Every SqlParam call appends one parameter in
            ' order, so for OleDb the order of these calls must match the column list exactly.
            myCmd.Parameters.Clear()
            StrSql1 = "Insert Into Billinghead (Docno, Days, Times, Refdoctype, Refdoctrans, Roomcode, Arcarddoc, Payitem,  "
            StrSql1 = StrSql1 & " Dateline, Doccode, Doctitle, Docname, Docaddr1, Docaddr2, Doctel, Docfax, Docemail, Docidcard, Docbranchcode, "
            StrSql1 = StrSql1 & " Taxtype, Taxrate, Taxdoc, Saletype, Totaltrade, Totaltax, Totalamount, Totaldepositmoney, Totalreserve, "
            StrSql1 = StrSql1 & "  Totalinsure, Totalreducepercent, Totalreducemoney, Totalall, Comments, Billingstatus, Usercode, Username ) "
            StrSql1 = StrSql1 & " Values (" & SqlParam(TxtDocno.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(CheckDate(TxtDays.DateTime)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTimes.Text) & ","
            ' Refdoctype is fixed at '2', which is the same value the duplicate check filters on.
            StrSql1 = StrSql1 & "'2',"
            StrSql1 = StrSql1 & "" & SqlParam(TxtRefdoctrans.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtRoomcode.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtArcarddoc.Text) & ","
            ' Payitem is the year text, a hyphen, and then the first two characters of the month
            ' combo text. The detail rows use the same value.
            StrSql1 = StrSql1 & "" & SqlParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(CheckDate(TxtDateline.DateTime)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDoccode.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDoctitle.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocname.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocaddr1.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocaddr2.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDoctel.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocfax.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocemail.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocidcard.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocbranchcode.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTaxrate.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTaxdoc.Text) & ","
            ' Saletype is fixed at '1', and Billingstatus further down is fixed at 'N' for a new
            ' billing.
            StrSql1 = StrSql1 & "'1',"
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotaltrade.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotaltax.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalamount.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotaldepositmoney.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalreserve.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalinsure.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalreducepercent.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalreducemoney.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalall.Value) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtComments.Text) & ","
            StrSql1 = StrSql1 & "'N',"
            StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(myUserCode)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(myUserName)) & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql1
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The accounting document number is always taken from Accdatadocrun, whether or not
            ' running numbers are on. If Docno has no row, StrDocnoold stays empty and that empty
            ' value is inserted.
            myCmd.Parameters.Clear()
            StrDocnoold = ""
            StrSql1 = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql1
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                StrDocnoold = Trim(mySqldr.Item("Accdatadocref")) & RunDigit(mySqldr.Item("Accdatadocrun") + 1)
                I = mySqldr.Item("Accdatadocrun")
                I = I + 1
                mySqldr.Close()
                StrSql1 = "Update Docno Set Accdatadocrun=" & I & ""
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrSql1
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' The accounting header links back to the billing through Refdoc and records the
            ' source form's Name and title. The whole billing total goes into Totalrecvmoney, and
            ' Totalpaymoney is fixed at zero.
            StrSql1 = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            StrSql1 = StrSql1 & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            StrSql1 = StrSql1 & " Values (" & SqlParam(StrDocnoold) & ","
            StrSql1 = StrSql1 & "" & SqlParam(CheckDate(TxtDays.DateTime)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTimes.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(Name) & ","
            StrSql1 = StrSql1 & "" & SqlParam(ShowFormText(Me.Text)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtDocno.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(LbBookcode.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(LbBookdes.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(LbBookname.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(LbBookacc.Text) & ","
            StrSql1 = StrSql1 & "" & SqlParam(TxtTotalall.Value) & ","
            StrSql1 = StrSql1 & "" & 0.0 & ","
            StrSql1 = StrSql1 & "'N',"
            StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(myUserCode)) & ","
            StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(myUserName)) & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql1
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    myCmd.Parameters.Clear()
                    ' One billing detail row is saved per filled grid row, under the billing
                    ' document number and the same Payitem as the header.
                    StrSql1 = "Insert Into Billingdetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                    StrSql1 = StrSql1 & " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    StrSql1 = StrSql1 & " Values (" & SqlParam(TxtDocno.Text) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                    StrSql1 = StrSql1 & "" & I + 1 & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acccode"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Accdes"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acctype"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Paytype"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Taxcalc"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Meterbeginno")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Meterendno")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Usecount"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Quan")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Price")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Priceamount")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Moneytrade")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Moneytax")) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Amount")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql1
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    myCmd.Parameters.Clear()
                    ' The matching accounting detail uses the accounting document number and the
                    ' same item number. Recvmoney gets the row Amount, Paymoney is 0 and Part is
                    ' an empty string.
                    StrSql1 = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                    StrSql1 = StrSql1 & " Values (" & SqlParam(StrDocnoold) & ","
                    StrSql1 = StrSql1 & "" & I + 1 & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acccode"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Accdes"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acctype"))) & ","
                    StrSql1 = StrSql1 & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Paytype"))) & ","
                    StrSql1 = StrSql1 & "'',"
                    StrSql1 = StrSql1 & "" & SqlParam(GridView.GetFocusedRowCellValue("Amount")) & ","
                    StrSql1 = StrSql1 & "" & 0.0 & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql1
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                GridView.MoveNext()
            Next
            ' Returns focus to the first row so the grid is left where the user started.
            GridView.MoveFirst()
            myCmd.Parameters.Clear()

            ' The audit entry with action "A" is written through the same connection and
            ' transaction. It therefore commits or rolls back together with the billing.
            Select Case myDatabasetype
                Case 0
                    Call SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    Call SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    Call SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' The form fields are cleared only after a successful commit, and only when
            ' myClearText is "Y".
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then Call ClearText()

        Catch ex As Exception
            ' The rollback has its own Try because it can fail, for example when the error
            ' happened before a transaction began. That second error is discarded so the first
            ' message is the one shown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path, including the early return after a duplicate is found, so the
            ' connection is always closed.
            myConn.Close()
        End Try

    End Sub

    Private Function SqlParam(ByVal Value As Object) As String
        Dim Prm As IDataParameter = myCmd.CreateParameter()
        Prm.ParameterName = "@p" & myCmd.Parameters.Count
        Prm.Value = If(Value Is Nothing, DBNull.Value, Value)
        myCmd.Parameters.Add(Prm)
        If myDatabasetype = 0 Then Return "?"
        Return Prm.ParameterName
    End Function

End Class
