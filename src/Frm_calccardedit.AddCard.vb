' Saves a new calc card entered on this form in one database transaction. AddData first validates
' the form and checks the database for clashes without a transaction, then opens one to write its
' changes. In that transaction it can take a document number from a counter, then inserts a header
' row, one detail row for each grid row that has an account code, a receivable line in
' Arcarddetail and a log entry. Every step shares the form-level myConn, myCmd, mySqldr and myTr
' objects, so each reader must be closed before the next command runs. The provider is chosen by
' myDatabasetype, and the same SQL text is sent to whichever provider that is.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Globalization

Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

#Region "Sub&Function"

    ''' <summary>
    ''' Leaves early without touching the database unless the add flag allows it, a document number
    ''' is typed, the grid has at least one row with an account code and the user confirms. After a
    ''' commit the form is either cleared or switched to Edit mode.
    ''' </summary>
    Private Sub AddData()
        ' Only the literal "N" blocks adding; any other value, including an empty one, lets it go
        ' ahead.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' Trim makes a number made only of spaces count as empty. This check runs before automatic
        ' numbering, so a number must be typed even when it will be replaced.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim AccCount As Integer = 0
        Dim I, J As Integer

        ' Counts rows whose Acccode cell is not blank; three rows with one blank code give 2. Only
        ' rows like these are inserted later.
        For I = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(I, GridView.Columns("Acccode")) <> "" Then
                AccCount = AccCount + 1
            End If
        Next


        ' Needed as well as the RowCount test, because a grid can have rows where every account
        ' code is blank.
        If AccCount = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Asked before any connection is opened, so answering No costs no database work.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value keeps the objects left from
        ' an earlier call. Everything below uses only these shared fields.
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
                myDbType = New MySqlDbType
        End Select

        Dim Sql As String = ""

        Try
            With myConn
                ' The connection is closed first so that ConnectionString can be set; it cannot be
                ' changed while the connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            '''' Check Dup
            Sql = "Select * From Calccardhead "
            ' This check uses the number currently in TxtDocno. When automatic numbering runs
            ' below, the stored number is the newly built one instead.
            Sql = Sql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Any matching row at all stops the add with mDupMsg. The reader is closed first
            ' because the connection allows only one open reader.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' A second guard: only one card with status 'N' may exist per receivable document and
            ' pay period. Payitem is the year text, a dash and the first two characters of the
            ' month combo, so a year text of Y and a month entry beginning "03" give "Y-03".
            Sql = "Select * From Calccardhead "
            Sql = Sql & "Where Arcarddoc=@Arcarddoc "
            Sql = Sql & " And Payitem=@Payitem "
            Sql = Sql & " And Calccardstatus='N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The message shows the Docno of the card that is already open, so the user can
                ' find it.
                MessageBox.Show(mWarningMsg3 & " (" & mySqldr.Item("Docno") & ")", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The transaction starts only after the read-only checks. Everything from here to
            ' Commit is undone together by the Rollback in Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Automatic numbering happens only when both flags are "Y".
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Docno is read as a one-row counter table. Only the first row is read, and
                    ' the Update below has no Where clause.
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
                        ' Replaces whatever was typed with the trimmed prefix joined to RunDigit
                        ' of the counter plus one; a counter of 41 passes 42.
                        TxtDocno.Text = Trim(mySqldr.Item("Calccarddocref")) & _
                            RunDigit(mySqldr.Item("Calccarddocrun") + 1)

                        ' The counter is raised and written back inside the same transaction, so a
                        ' rollback also restores it. The reader is closed before ExecuteNonQuery
                        ' because the connection can hold only one open reader.
                        Dim Run As Integer = mySqldr.Item("Calccarddocrun")
                        Run = Run + 1
                        mySqldr.Close()
                        Sql = "Update Docno Set Calccarddocrun=" & Run & ""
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
                End If
            End If

            ' Text fields are passed as parameters. Dates go into the text, quoted, through
            ' CheckDate, and numbers are written as literals with InvariantCulture so the decimal
            ' point is always ".": 1234.5 stays "1234.5" even under a culture that uses commas.
            ' Calccardstatus is fixed to 'N', which is the status the open-card check above looks
            ' for.
            Sql = "Insert Into Calccardhead (Docno, Payitem, Roomcode, Roomname, Arcarddoc, Days, Times, "
            Sql = Sql & " Dateline, Doctitle, Docname, Docaddr1, Docaddr2, Doctel, Docfax, Docemail, Docidcard, Docbranchcode, "
            Sql = Sql & " Taxtype, Taxrate, Totaltrade, Totaltax, Totalamount, Totaldepositmoney, Totalreserve, Totalinsure, Totalreducepercent, "
            Sql = Sql & " Totalreducemoney, Totalall, Usercode, Username, Comments, Calccardstatus) "
            Sql = Sql & " Values (@Docno,"
            Sql = Sql & "@Payitem,"
            Sql = Sql & "@Roomcode,"
            Sql = Sql & "@Roomname,"
            Sql = Sql & "@Arcarddoc,"
            Sql = Sql & "'" & CheckDate(TxtDays.DateTime) & "',"
            Sql = Sql & "@Times,"
            Sql = Sql & "'" & CheckDate(TxtDateline.DateTime) & "',"
            Sql = Sql & "@Doctitle,"
            Sql = Sql & "@Docname,"
            Sql = Sql & "@Docaddr1,"
            Sql = Sql & "@Docaddr2,"
            Sql = Sql & "@Doctel,"
            Sql = Sql & "@Docfax,"
            Sql = Sql & "@Docemail,"
            Sql = Sql & "@Docidcard,"
            Sql = Sql & "@Docbranchcode,"
            Sql = Sql & "@Taxtype,"
            Sql = Sql & "" & Convert.ToString(TxtTaxrate.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotaltrade.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotaltax.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalamount.Value, CultureInfo.InvariantCulture) & ","
            ' The remaining deposit, reserve and insure amounts come from label text through CDec,
            ' which parses with the current culture. Label text that is not a number throws, which
            ' leads to the rollback.
            Sql = Sql & "" & CDec(LbRemaindeposit.Text).ToString(CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & CDec(LbRemainreserve.Text).ToString(CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & CDec(LbRemaininsure.Text).ToString(CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalreducepercent.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalreducemoney.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalall.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "@Usercode,"
            Sql = Sql & "@Username,"
            Sql = Sql & "@Comments,"
            Sql = Sql & "'N')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Roomname", TxtRoomname.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Doctitle", TxtDoctitle.Text)
                .Parameters.AddWithValue("@Docname", TxtDocname.Text)
                .Parameters.AddWithValue("@Docaddr1", TxtDocaddr1.Text)
                .Parameters.AddWithValue("@Docaddr2", TxtDocaddr2.Text)
                .Parameters.AddWithValue("@Doctel", TxtDoctel.Text)
                .Parameters.AddWithValue("@Docfax", TxtDocfax.Text)
                .Parameters.AddWithValue("@Docemail", TxtDocemail.Text)
                .Parameters.AddWithValue("@Docidcard", TxtDocidcard.Text)
                .Parameters.AddWithValue("@Docbranchcode", TxtDocbranchcode.Text)
                ' Only the first character of the tax type combo text is stored.
                .Parameters.AddWithValue("@Taxtype", Mid(ComboTaxtype.Text, 1, 1))
                ' Prefixing "" turns a Nothing value into an empty string.
                .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                .Parameters.AddWithValue("@Username", "" & myUserName)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    Sql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                    Sql = Sql & " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    Sql = Sql & " Values (@Docno,"
                    Sql = Sql & "@Payitem,"
                    Sql = Sql & "" & I + 1 & ","
                    Sql = Sql & "@Acccode,"
                    Sql = Sql & "@Accdes,"
                    Sql = Sql & "@Acctype,"
                    Sql = Sql & "@Paytype,"
                    Sql = Sql & "@Taxcalc,"
                    Sql = Sql & "@Meterbeginno,"
                    Sql = Sql & "@Meterendno,"
                    Sql = Sql & "@Usecount,"
                    Sql = Sql & "@Quan,"
                    Sql = Sql & "@Price,"
                    Sql = Sql & "@Sumprice,"
                    Sql = Sql & "@Reduceitempercent,"
                    Sql = Sql & "@Reduceitemmoney,"
                    Sql = Sql & "@Priceamount,"
                    Sql = Sql & "@Moneytrade,"
                    Sql = Sql & "@Moneytax,"
                    Sql = Sql & "@Amount)"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                        .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                        ' Text columns are prefixed with "" so that empty cells become empty
                        ' strings. Numeric cells are passed as raw objects, so their parameter
                        ' type comes from AddWithValue.
                        .Parameters.AddWithValue("@Acccode", "" & GridView.GetFocusedRowCellValue("Acccode"))
                        .Parameters.AddWithValue("@Accdes", "" & GridView.GetFocusedRowCellValue("Accdes"))
                        .Parameters.AddWithValue("@Acctype", "" & GridView.GetFocusedRowCellValue("Acctype"))
                        .Parameters.AddWithValue("@Paytype", "" & GridView.GetFocusedRowCellValue("Paytype"))
                        .Parameters.AddWithValue("@Taxcalc", "" & GridView.GetFocusedRowCellValue("Taxcalc"))
                        .Parameters.AddWithValue("@Meterbeginno", GridView.GetFocusedRowCellValue("Meterbeginno"))
                        .Parameters.AddWithValue("@Meterendno", GridView.GetFocusedRowCellValue("Meterendno"))
                        .Parameters.AddWithValue("@Usecount", "" & GridView.GetFocusedRowCellValue("Usecount"))
                        .Parameters.AddWithValue("@Quan", GridView.GetFocusedRowCellValue("Quan"))
                        .Parameters.AddWithValue("@Price", GridView.GetFocusedRowCellValue("Price"))
                        .Parameters.AddWithValue("@Sumprice", GridView.GetFocusedRowCellValue("Sumprice"))
                        .Parameters.AddWithValue("@Reduceitempercent", GridView.GetFocusedRowCellValue("Reduceitempercent"))
                        .Parameters.AddWithValue("@Reduceitemmoney", GridView.GetFocusedRowCellValue("Reduceitemmoney"))
                        .Parameters.AddWithValue("@Priceamount", GridView.GetFocusedRowCellValue("Priceamount"))
                        .Parameters.AddWithValue("@Moneytrade", GridView.GetFocusedRowCellValue("Moneytrade"))
                        .Parameters.AddWithValue("@Moneytax", GridView.GetFocusedRowCellValue("Moneytax"))
                        .Parameters.AddWithValue("@Amount", GridView.GetFocusedRowCellValue("Amount"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next


            ' Moves focus back to the first row after the loop left it at the last row.
            GridView.MoveFirst()

            Dim Itemss As Integer = 0

            ' The receivable line number is the current maximum plus one for this receivable
            ' document. When no rows exist, Max returns null, Itemss stays 0 and the first line
            ' gets 1; an existing maximum of 4 gives 5. This runs inside the transaction.
            Sql = "Select Max(Items) AS Itemss From Arcarddetail  "
            Sql = Sql & " Where  Arcarddoc =@Arcarddoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Itemss")) Then
                    Itemss = mySqldr.Item("Itemss")
                End If
            End If
            mySqldr.Close()

            ' The receivable line copies the header totals. Paydoc is empty and Totalpaymoney is
            ' 0, so Totalremain equals Totalall and Paystatus is 'N'. Calccarddoc links back
            ' through TxtDocno, which may hold the newly built number.
            Sql = "Insert Into Arcarddetail (Roomcode,Arcarddoc,Items,Payitem,Dateline,Calccarddoc,Paydoc, "
            Sql = Sql & " Totaltrade,Totaltax,Totalamount,Totaldepositmoney,Totalreserve,Totalinsure,Totalreducepercent, "
            Sql = Sql & " Totalreducemoney,Totalall,Totalpaymoney,Totalremain,Paystatus) "
            Sql = Sql & " Values (@Roomcode,"      'Roomcode
            Sql = Sql & "@Arcarddoc,"      'Arcarddoc
            Sql = Sql & "" & Itemss + 1 & ","               'Items
            Sql = Sql & "@Payitem,"      'Payitem
            Sql = Sql & "'" & CheckDate(TxtDateline.DateTime) & "',"      'Dateline
            Sql = Sql & "@Calccarddoc,"      'Calccarddoc
            Sql = Sql & "'',"      'Paydoc
            Sql = Sql & "" & Convert.ToString(TxtTotaltrade.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotaltax.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalamount.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & CDec(LbRemaindeposit.Text).ToString(CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & CDec(LbRemainreserve.Text).ToString(CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & CDec(LbRemaininsure.Text).ToString(CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalreducepercent.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalreducemoney.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalall.Value, CultureInfo.InvariantCulture) & ","
            ' (0) is written as the literal 0 for Totalpaymoney.
            Sql = Sql & "" & (0) & ","
            Sql = Sql & "" & Convert.ToString(TxtTotalall.Value, CultureInfo.InvariantCulture) & ","
            Sql = Sql & "'N')"      ' Paystatus
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .Parameters.AddWithValue("@Calccarddoc", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The log uses the same connection, command and transaction, cast to the provider's
            ' types, so the log entry commits or rolls back with the card.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", (CType(myConn, OleDb.OleDbConnection)), (CType(myCmd, OleDb.OleDbCommand)), (CType(myTr, OleDb.OleDbTransaction)))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", (CType(myConn, SqlClient.SqlConnection)), (CType(myCmd, SqlClient.SqlCommand)), (CType(myTr, SqlClient.SqlTransaction)))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", (CType(myConn, MySql.Data.MySqlClient.MySqlConnection)), (CType(myCmd, MySql.Data.MySqlClient.MySqlCommand)), (CType(myTr, MySql.Data.MySqlClient.MySqlTransaction)))
            End Select

            ' Commits only after the header, the detail rows, the receivable line and the log have
            ' all been written.
            myTr.Commit()
            myConn.Close()

            ' myClearText chooses whether the form is emptied for the next card or kept and
            ' switched to Edit mode.
            If myClearText = "Y" Then
                ClearText()
            Else
                Text = SetMode(mFormtext, "Edit")
            End If

        Catch ex As Exception
            ' Any failure in the Try is shown to the user and the transaction is rolled back. The
            ' inner Try hides a Rollback that fails, for example when the error came before
            ' BeginTransaction and myTr is Nothing or already finished.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path, including the early Exit Sub lines inside the Try, so the
            ' connection is closed however the method ends. Closing a connection that is already
            ' closed does nothing.
            myConn.Close()
        End Try
    End Sub

#End Region

End Class
