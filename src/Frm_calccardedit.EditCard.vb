' Saves an edited calculation document from the form in one database transaction. EditData
' validates the form and asks for confirmation, then opens a connection of the provider chosen by
' myDatabasetype. It refuses the edit when matching Arcarddetail lines are already paid or the
' header is not in status 'N'. Otherwise it rewrites the Calccardhead row, replaces all
' Calccarddetail rows with the grid's rows, and replaces the Arcarddetail line this document
' produced. Every statement shares the class fields myConn, myCmd, myTr and mySqldr, with
' parameters supplied through AddEditParam; the transaction commits only after a log entry is
' written.
Imports System.Globalization
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class Frm_calccardedit

#Region "Edit Data"

    ''' <summary>
    ''' Builds the parameter through myCmd.CreateParameter, so it has the type of whichever provider
    ''' myCmd currently is; it is held as Object and its properties are set late-bound. Nothing
    ''' becomes DBNull.Value so the provider sends a database NULL. Parameters are appended in call
    ''' order and are never removed here, so callers clear the list before starting each statement.
    ''' </summary>
    Private Sub AddEditParam(ByVal mName As String, ByVal mValue As Object)
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = mName
        If mValue Is Nothing Then mValue = DBNull.Value
        myParam.Value = mValue
        myCmd.Parameters.Add(myParam)
    End Sub

    ''' <summary>
    ''' Every check that needs no database runs before the confirmation dialog, and the confirmation
    ''' comes before any connection is opened, so a refusal or a No answer touches no data.
    ''' </summary>
    Private Sub EditData()

        Dim i, j, k As Integer
        Dim mSearch As String = ""
        Dim mCheck As Boolean = False
        ' Returns silently with no message when mCanedit is "N".
        If mCanedit = "N" Then Exit Sub

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Counts only grid rows with a non-empty Acccode, because the insert loop below skips the
        ' other rows. A grid that holds only blank rows therefore counts as empty. A Nothing cell
        ' compares equal to "" in this late-bound comparison, so such a row is not counted.
        Dim mRow As Int32 = 0
        For i = 0 To GridView.RowCount - 1

            If GridView.GetRowCellValue(i, GridView.Columns("Acccode")) <> "" Then mRow += 1
        Next

        If mRow = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' A new connection and command are created for every save, of the provider type that
        ' matches the configured database.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select

        mSearch = ""
        Try
            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below is given .Transaction = myTr. SqlClient rejects a command on a
            ' connection with a pending transaction unless it is enlisted in that transaction.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mCheck = False

            ' Refuses the edit when this receivable document already has a paid ('Y') line for
            ' the same month, or when any line produced by this calculation document, in any
            ' month, is paid. Payitem is the year text, "-", and the first two characters of
            ' the month entry, so a month entry starting "03" gives "<year>-03".
            mSearch = "Select * From Arcarddetail "
            mSearch = mSearch & " Where ((Payitem=@Payitem "
            mSearch = mSearch & " And Arcarddoc=@Arcarddoc) "
            mSearch = mSearch & " Or Calccarddoc=@Calccarddoc) "
            mSearch = mSearch & " And Paystatus='Y' "

            myCmd.Parameters.Clear()
            ' The same year-month key is built again for the header update, the detail inserts and
            ' the new receivable line, so this check matches the rows that the edit writes.
            Call AddEditParam("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            Call AddEditParam("@Arcarddoc", TxtArcarddoc.Text)
            Call AddEditParam("@Calccarddoc", TxtDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            ' HasRows is true if at least one row matched, so a single paid line blocks the edit.
            mySqldr.Read()
            If mySqldr.HasRows = True Then mCheck = True
            mySqldr.Close()

            ' Returns before any write, so the transaction holds no changes to undo.
            If mCheck = True Then
                MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            ' The header must exist with Calccardstatus 'N'. A missing document and a document in
            ' any other status both get mNotFoundMsg.
            mSearch = "Select * From  Calccardhead Where Docno=@Docno And Calccardstatus='N' "

            myCmd.Parameters.Clear()
            Call AddEditParam("@Docno", TxtDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()

            mSearch = "Update Calccardhead Set  "
            mSearch = mSearch & "Payitem=@Payitem,"
            Call AddEditParam("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            mSearch = mSearch & "Roomcode=@Roomcode,"
            Call AddEditParam("@Roomcode", TxtRoomcode.Text)
            mSearch = mSearch & "Roomname=@Roomname,"
            Call AddEditParam("@Roomname", TxtRoomname.Text)
            mSearch = mSearch & "Arcarddoc=@Arcarddoc,"
            Call AddEditParam("@Arcarddoc", TxtArcarddoc.Text)

            ' Days and Dateline are written as quoted CheckDate text rather than as parameters.
            ' The numeric totals below are written in invariant culture so the decimal separator
            ' is always a period; under a comma-decimal locale, 1234,5 is written as 1234.5.
            mSearch = mSearch & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSearch = mSearch & "Times=@Times,"
            Call AddEditParam("@Times", TxtTimes.Text)
            mSearch = mSearch & "Dateline='" & CheckDate(TxtDateline.DateTime) & "',"

            mSearch = mSearch & "Doctitle=@Doctitle,"
            Call AddEditParam("@Doctitle", TxtDoctitle.Text)
            mSearch = mSearch & "Docname=@Docname,"
            Call AddEditParam("@Docname", TxtDocname.Text)
            mSearch = mSearch & "Docaddr1=@Docaddr1,"
            Call AddEditParam("@Docaddr1", TxtDocaddr1.Text)
            mSearch = mSearch & "Docaddr2=@Docaddr2,"
            Call AddEditParam("@Docaddr2", TxtDocaddr2.Text)
            mSearch = mSearch & "Doctel=@Doctel,"
            Call AddEditParam("@Doctel", TxtDoctel.Text)
            mSearch = mSearch & "Docfax=@Docfax,"
            Call AddEditParam("@Docfax", TxtDocfax.Text)
            mSearch = mSearch & "Docemail=@Docemail,"
            Call AddEditParam("@Docemail", TxtDocemail.Text)
            mSearch = mSearch & "Docidcard=@Docidcard,"
            Call AddEditParam("@Docidcard", TxtDocidcard.Text)
            mSearch = mSearch & "Docbranchcode=@Docbranchcode,"
            Call AddEditParam("@Docbranchcode", TxtDocbranchcode.Text)
            mSearch = mSearch & "Taxtype=@Taxtype,"
            ' Only the first character of the tax-type combo text is stored.
            Call AddEditParam("@Taxtype", Mid(ComboTaxtype.Text, 1, 1))
            mSearch = mSearch & "Taxrate=" & Convert.ToString(TxtTaxrate.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totaltrade=" & Convert.ToString(TxtTotaltrade.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totaltax=" & Convert.ToString(TxtTotaltax.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totalamount=" & Convert.ToString(TxtTotalamount.Value, CultureInfo.InvariantCulture) & ","
            ' The remaining deposit, reserve and insurance amounts come from label text through
            ' CDec, which parses with the current culture. Text that is not a number throws, and
            ' the Catch block rolls back.
            mSearch = mSearch & "Totaldepositmoney=" & CDec(LbRemaindeposit.Text).ToString(CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totalreserve=" & CDec(LbRemainreserve.Text).ToString(CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totalinsure=" & CDec(LbRemaininsure.Text).ToString(CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totalreducepercent=" & Convert.ToString(TxtTotalreducepercent.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totalreducemoney=" & Convert.ToString(TxtTotalreducemoney.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "Totalall=" & Convert.ToString(TxtTotalall.Value, CultureInfo.InvariantCulture) & ","

            mSearch = mSearch & "Usercode=@Usercode,"
            ' Stamps the header with the current user as the editor.
            Call AddEditParam("@Usercode", myUserCode)
            mSearch = mSearch & "Username=@Username,"
            Call AddEditParam("@Username", myUserName)
            mSearch = mSearch & "Comments=@Comments "
            Call AddEditParam("@Comments", TxtComments.Text)

            ' @Docno is added last, matching its position at the end of the statement.
            mSearch = mSearch & " Where Docno= @Docno "
            Call AddEditParam("@Docno", TxtDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Detail lines are fully replaced rather than compared with the old ones, so every
            ' edit renumbers them from the grid.
            mSearch = " Delete From Calccarddetail "
            mSearch = mSearch & " Where Docno= @Docno "

            myCmd.Parameters.Clear()
            Call AddEditParam("@Docno", TxtDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Reads each row through the focused row. MoveFirst starts at row 0 and MoveNext runs
            ' on every pass, including skipped rows, so the focus stays on row j.
            GridView.MoveFirst()
            For j = 0 To GridView.RowCount - 1

                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    myCmd.Parameters.Clear()

                    mSearch = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                    mSearch = mSearch & " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    mSearch = mSearch & " Values (@Docno,"
                    Call AddEditParam("@Docno", TxtDocno.Text)
                    mSearch = mSearch & "@Payitem,"
                    Call AddEditParam("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                    ' Items is j + 1 written into the text, so numbers follow grid positions and
                    ' leave gaps for blank rows. If rows 0 and 2 have account codes and row 1 is
                    ' blank, the Items values are 1 and 3.
                    mSearch = mSearch & "" & j + 1 & ","
                    mSearch = mSearch & "@Acccode,"
                    Call AddEditParam("@Acccode", GridView.GetFocusedRowCellValue("Acccode"))
                    mSearch = mSearch & "@Accdes,"
                    Call AddEditParam("@Accdes", GridView.GetFocusedRowCellValue("Accdes"))
                    mSearch = mSearch & "@Acctype,"
                    Call AddEditParam("@Acctype", GridView.GetFocusedRowCellValue("Acctype"))
                    mSearch = mSearch & "@Paytype,"
                    Call AddEditParam("@Paytype", GridView.GetFocusedRowCellValue("Paytype"))
                    mSearch = mSearch & "@Taxcalc,"
                    Call AddEditParam("@Taxcalc", GridView.GetFocusedRowCellValue("Taxcalc"))
                    mSearch = mSearch & "@Meterbeginno,"
                    Call AddEditParam("@Meterbeginno", GridView.GetFocusedRowCellValue("Meterbeginno"))
                    mSearch = mSearch & "@Meterendno,"
                    Call AddEditParam("@Meterendno", GridView.GetFocusedRowCellValue("Meterendno"))
                    mSearch = mSearch & "@Usecount,"
                    Call AddEditParam("@Usecount", GridView.GetFocusedRowCellValue("Usecount"))
                    mSearch = mSearch & "@Quan,"
                    Call AddEditParam("@Quan", GridView.GetFocusedRowCellValue("Quan"))
                    mSearch = mSearch & "@Price,"
                    Call AddEditParam("@Price", GridView.GetFocusedRowCellValue("Price"))
                    mSearch = mSearch & "@Sumprice,"
                    Call AddEditParam("@Sumprice", GridView.GetFocusedRowCellValue("Sumprice"))
                    mSearch = mSearch & "@Reduceitempercent,"
                    Call AddEditParam("@Reduceitempercent", GridView.GetFocusedRowCellValue("Reduceitempercent"))
                    mSearch = mSearch & "@Reduceitemmoney,"
                    Call AddEditParam("@Reduceitemmoney", GridView.GetFocusedRowCellValue("Reduceitemmoney"))
                    mSearch = mSearch & "@Priceamount,"
                    Call AddEditParam("@Priceamount", GridView.GetFocusedRowCellValue("Priceamount"))
                    mSearch = mSearch & "@Moneytrade,"
                    Call AddEditParam("@Moneytrade", GridView.GetFocusedRowCellValue("Moneytrade"))
                    mSearch = mSearch & "@Moneytax,"
                    Call AddEditParam("@Moneytax", GridView.GetFocusedRowCellValue("Moneytax"))
                    mSearch = mSearch & "@Amount)"
                    Call AddEditParam("@Amount", GridView.GetFocusedRowCellValue("Amount"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSearch
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

                GridView.MoveNext()
            Next

            ' Puts the focus back on the first row once the loop is done.
            GridView.MoveFirst()

            ' Removes every receivable line this document produced earlier. The paid check above
            ' already ensured that none of them is paid.
            mSearch = " Delete From Arcarddetail "
            mSearch = mSearch & " Where Calccarddoc= @Calccarddoc "

            myCmd.Parameters.Clear()
            Call AddEditParam("@Calccarddoc", TxtDocno.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            k = 0

            ' Runs after the delete, so numbering continues from the lines left on the receivable
            ' document. If items 1, 2 and 4 remain, k is 4 and the new line gets Items 5. Max
            ' returns NULL when no lines remain, so k stays 0 and the new line gets 1.
            mSearch = "Select Max(Items) AS Itemss From Arcarddetail  "
            mSearch = mSearch & " Where  Arcarddoc =@Arcarddoc "

            myCmd.Parameters.Clear()
            Call AddEditParam("@Arcarddoc", TxtArcarddoc.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Itemss")) = False Then
                    ' Late-bound conversion of the maximum to Integer.
                    k = mySqldr.Item("Itemss")
                End If
            End If

            mySqldr.Close()

            myCmd.Parameters.Clear()

            ' The new receivable line starts unpaid, with an empty Paydoc, Totalpaymoney 0,
            ' Totalremain equal to Totalall and Paystatus 'N'. A Totalall of 1500 gives a
            ' Totalremain of 1500.
            mSearch = "Insert Into Arcarddetail (Roomcode,Arcarddoc,Items,Payitem,Dateline,Calccarddoc,Paydoc, "
            mSearch = mSearch & " Totaltrade,Totaltax,Totalamount,Totaldepositmoney,Totalreserve,Totalinsure,Totalreducepercent, "
            mSearch = mSearch & " Totalreducemoney,Totalall,Totalpaymoney,Totalremain,Paystatus) "

            mSearch = mSearch & " Values (@Roomcode,"
            Call AddEditParam("@Roomcode", TxtRoomcode.Text)
            mSearch = mSearch & "@Arcarddoc,"
            Call AddEditParam("@Arcarddoc", TxtArcarddoc.Text)
            mSearch = mSearch & "" & k + 1 & ","
            mSearch = mSearch & "@Payitem,"
            Call AddEditParam("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            mSearch = mSearch & "'" & CheckDate(TxtDateline.DateTime) & "',"
            mSearch = mSearch & "@Calccarddoc,"
            Call AddEditParam("@Calccarddoc", TxtDocno.Text)
            mSearch = mSearch & "''," 'PayDoc
            mSearch = mSearch & "" & Convert.ToString(TxtTotaltrade.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & Convert.ToString(TxtTotaltax.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & Convert.ToString(TxtTotalamount.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & CDec(LbRemaindeposit.Text).ToString(CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & CDec(LbRemainreserve.Text).ToString(CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & CDec(LbRemaininsure.Text).ToString(CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & Convert.ToString(TxtTotalreducepercent.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & Convert.ToString(TxtTotalreducemoney.Value, CultureInfo.InvariantCulture) & ","
            mSearch = mSearch & "" & Convert.ToString(TxtTotalall.Value, CultureInfo.InvariantCulture) & "," 'TotalAll
            mSearch = mSearch & "" & 0 & "," 'TotalPayMoney
            mSearch = mSearch & "" & Convert.ToString(TxtTotalall.Value, CultureInfo.InvariantCulture) & "," 'TotalRemain
            mSearch = mSearch & "'N')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSearch
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Cleared because each log helper receives the same myCmd.
            myCmd.Parameters.Clear()

            ' Writes an "E" log entry on the same connection and transaction, so the log commits
            ' or rolls back together with the edit.
            Select Case myDatabasetype
                Case 0
                    Call SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    Call SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    Call SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()

            ' The form is cleared only when myClearText is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then
                Call ClearText()
            End If

        Catch ex As Exception
            ' An exception from any step, including the CDec parses and the log helpers, reaches
            ' this point. Rolling back undoes the header update and the detail and receivable
            ' deletes and inserts made so far. A failure inside Rollback itself is swallowed, so
            ' the user sees only the first error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch

            End Try
            ' Exit Sub inside Catch still runs the Finally block.
            Exit Sub
        Finally
            ' This block also runs after the early exits inside the Try and after a successful
            ' commit. The title keeps Edit mode; ClearText returns it to Add.
            myConn.Close()
        End Try
    End Sub

#End Region

End Class
