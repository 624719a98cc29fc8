' Saves an edited billing invoice and rebuilds, inside one database transaction, every record
' derived from it. EditData checks the form and grid and asks for confirmation. It then picks
' OleDb, SqlClient or MySQL objects from myDatabasetype and keeps them in the shared myConn, myCmd
' and myTr fields. It rewrites the Billinghead row, re-creates the accounting voucher and the
' Billingdetail lines, marks the matching Arcarddetail line paid, and replaces the reserve,
' insurance and deposit rows before recomputing the Arcardhead balances. AddParam adds each
' placeholder to myCmd, so each statement starts by clearing the command's parameter list, and a
' log entry is written before the commit.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks before the Try exit without touching the connection or the caption. Any Exit Sub
    ''' inside the Try still runs the Finally block, which resets the caption to Add mode and closes
    ''' the connection.
    ''' </summary>
    Private Sub EditData()
        ' An "N" edit right ends the method silently, with no message, before any checks or
        ' database work.
        If mCanedit = "N" Then
            Exit Sub
        End If

        ' Trim makes a document number made only of spaces count as empty.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The tax document number is required even though nothing else here depends on its value
        ' beyond the header update.
        If Trim(TxtTaxdoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The book code label is written into the Accdatahead voucher header later, so the edit is
        ' refused while it is blank.
        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' At least one grid row must carry an account code. Rows with a blank Acccode are ignored,
        ' so a grid holding only blank rows gets the same warning as an empty grid.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim mCount As Integer = 0
            For mRow As Integer = 0 To GridView.RowCount - 1
                ' This check reads rows by index. The insert loop further down walks the grid by
                ' moving the focused row instead, but both visit the same rows in the same order.
                If GridView.GetRowCellValue(mRow, GridView.Columns("Acccode")) <> "" Then
                    mCount = mCount + 1
                End If
            Next mRow
            If mCount = 0 Then
                MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Answering No leaves everything unchanged, because no connection has been opened yet.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The provider objects are re-created on each call. A myDatabasetype outside 0 to 2 leaves
        ' myConn and myCmd holding whatever they held before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select


        Dim mSql As String = ""
        Dim mTotalRecvMoney As Decimal = 0D

        Try
            With myConn
                ' An already open connection is closed first, so the connection string can be
                ' reassigned and a new session opened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every later statement sets Transaction to myTr, so the header, details, voucher,
            ' card and money rows all commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myCmd.Parameters.Clear()
            ' The document must still exist with Billingstatus 'N' and Refdoctype '1'. Otherwise
            ' the user sees the not-found message and the method leaves without committing
            ' anything.
            mSql = "Select * From  Billinghead Where Docno=" & AddParam(TxtDocno.Text) & " And Billingstatus='N' "
            mSql &= " And Refdoctype = '1' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query returned any row at all, so the Read before it
            ' does not change the outcome of the check.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
                myCmd.Parameters.Clear()
                ' The second lookup also matches Refdoctrans against the form. An edit cannot move
                ' the invoice to a different reference transaction, and a mismatch shows
                ' mWarningMsg7 instead of the not-found message.
                mSql = "Select * From  Billinghead Where Docno=" & AddParam(TxtDocno.Text) & " "
                mSql &= " And Refdoctrans=" & AddParam(TxtRefdoctrans.Text) & " And Billingstatus='N' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                Else
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                    ' Text fields go through AddParam, while the numeric totals are written into
                    ' the SQL as the text of their values. Billingstatus stays 'N' and Refdoctype
                    ' stays '1', so the document still passes both lookups on its next edit.
                    mSql = "Update Billinghead Set  "
                    mSql &= "Days=" & AddParam(CheckDate(TxtDays.DateTime)) & ","
                    mSql &= "Times=" & AddParam(TxtTimes.Text) & ","
                    mSql &= "Refdoctype='1',"
                    mSql &= "Refdoctrans=" & AddParam(TxtRefdoctrans.Text) & ","
                    mSql &= "Roomcode=" & AddParam(TxtRoomcode.Text) & ","
                    mSql &= "Arcarddoc=" & AddParam(TxtArcarddoc.Text) & ","
                    ' Payitem is the year text, a hyphen and the first two characters of the month
                    ' combo. The same expression also fills Billingdetail, the Part column of the
                    ' money rows and the Arcarddetail match, so all of them must change together
                    ' or the card update will match nothing.
                    mSql &= "Payitem=" & AddParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                    mSql &= "Dateline=" & AddParam(CheckDate(TxtDateline.DateTime)) & ","
                    mSql &= "Doccode=" & AddParam(TxtDoccode.Text) & ","
                    mSql &= "Doctitle=" & AddParam(TxtDoctitle.Text) & ","
                    mSql &= "Docname=" & AddParam(TxtDocname.Text) & ","
                    mSql &= "Docaddr1=" & AddParam(TxtDocaddr1.Text) & ","
                    mSql &= "Docaddr2=" & AddParam(TxtDocaddr2.Text) & ","
                    mSql &= "Doctel=" & AddParam(TxtDoctel.Text) & ","
                    mSql &= "Docfax=" & AddParam(TxtDocfax.Text) & ","
                    mSql &= "Docemail=" & AddParam(TxtDocemail.Text) & ","
                    mSql &= "Docidcard=" & AddParam(TxtDocidcard.Text) & ","
                    mSql &= "Docbranchcode=" & AddParam(TxtDocbranchcode.Text) & ","
                    ' Only the first character of the tax-type and sale-type combo text is stored,
                    ' so combo items must begin with their code character.
                    mSql &= "Taxtype=" & AddParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
                    mSql &= "Taxrate=" & TxtTaxrate.Value & ","
                    mSql &= "Taxdoc=" & AddParam(TxtTaxdoc.Text) & ","
                    mSql &= "Saletype=" & AddParam(Mid(ComboSaletype.Text, 1, 1)) & ","
                    mSql &= "Totaltrade=" & TxtTotaltrade.Value & ","
                    mSql &= "Totaltax=" & TxtTotaltax.Value & ","
                    mSql &= "Totalamount=" & TxtTotalamount.Value & ","
                    mSql &= "Totaldepositmoney=" & TxtTotaldepositmoney.Value & ","
                    mSql &= "Totalreserve=" & TxtTotalreserve.Value & ","
                    mSql &= "Totalinsure=" & TxtTotalinsure.Value & ","
                    mSql &= "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
                    mSql &= "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
                    mSql &= "Totalall=" & TxtTotalall.Value & ","
                    mSql &= "Billingstatus='N',"
                    mSql &= "Comments=" & AddParam(TxtComments.Text) & ","
                    ' The header records the current user as the last editor and overwrites
                    ' whoever saved it before.
                    mSql &= "Usercode=" & AddParam(myUserCode) & ","
                    mSql &= "Username=" & AddParam(myUserName) & " "
                    ' This update is keyed on Docno alone. The status and Refdoctrans conditions
                    ' were already checked by the two lookups above.
                    mSql &= " Where Docno= " & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    '======= Update Data to Account
                    Dim mRefDoc As String = ""
                    myCmd.Parameters.Clear()
                    ' Finds the accounting voucher whose Refdoc is this invoice and keeps its
                    ' Docno. The voucher is then rebuilt under the same number instead of drawing
                    ' a new one.
                    mSql = "Select * From Accdatahead Where Refdoc =" & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Only the first matching voucher is read. Its number drives both deletes
                        ' and every insert that follows.
                        mRefDoc = mySqldr.Item("Docno")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    ' The voucher header and its details are deleted and then re-inserted under
                    ' mRefDoc. Because this runs in the transaction, a later failure restores the
                    ' old voucher.
                    mSql = "Delete From Accdatahead "
                    mSql &= " Where Docno=" & AddParam(mRefDoc) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    myCmd.Parameters.Clear()
                    mSql = "Delete From Accdatadetail "
                    mSql &= " Where Docno=" & AddParam(mRefDoc) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With


                    myCmd.Parameters.Clear()
                    ' Frmsrc gets this form's Name and Srcdoc its caption through ShowFormText,
                    ' and Refdoc links back to the invoice. The whole Totalall goes on the receive
                    ' side, with Totalpaymoney 0 and Accstatus 'N'.
                    mSql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
                    mSql &= " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
                    mSql &= " Values (" & AddParam(mRefDoc) & ","
                    mSql &= AddParam(CheckDate(TxtDays.DateTime)) & ","
                    mSql &= AddParam(TxtTimes.Text) & ","
                    mSql &= AddParam(Me.Name) & ","
                    mSql &= AddParam(ShowFormText(Me.Text)) & ","
                    mSql &= AddParam(TxtDocno.Text) & ","
                    mSql &= AddParam(LbBookcode.Text) & ","
                    mSql &= AddParam(LbBookdes.Text) & ","
                    mSql &= AddParam(LbBookname.Text) & ","
                    mSql &= AddParam(LbBookacc.Text) & ","
                    ' Numeric literals are appended as text, so Totalall and the zero pay amount
                    ' become plain numbers inside the VALUES list.
                    mSql &= "" & TxtTotalall.Value & ","
                    mSql &= "" & 0.0 & ","
                    mSql &= "'" & "N" & "',"
                    mSql &= AddParam(myUserCode) & ","
                    mSql &= AddParam(myUserName) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    myCmd.Parameters.Clear()
                    ' All detail lines are removed and rebuilt from the grid, so a line deleted in
                    ' the grid also disappears from Billingdetail.
                    mSql = " Delete From Billingdetail "
                    mSql &= " Where Docno= " & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    '==========  Bind Data 
                    GridView.MoveFirst()
                    ' The loop advances the grid's focus with MoveFirst and MoveNext and reads
                    ' values through GetFocusedRowCellValue. mRow only counts passes and numbers
                    ' items, and MoveNext runs on every pass, including skipped rows, to keep
                    ' focus in step with mRow.
                    For mRow As Integer = 0 To GridView.RowCount - 1
                        ' Rows without an account code are skipped, but numbering still uses mRow
                        ' + 1, so numbers can have gaps. For example, grid rows with codes A,
                        ' blank and B are stored as Items 1 and 3, and as Docitems 1 and 3 in
                        ' Accdatadetail.
                        If GridView.GetFocusedRowCellValue("Acccode") <> "" Then

                            '================ Billing Detail
                            myCmd.Parameters.Clear()
                            ' The 20 column names and the 20 values must stay in the same order.
                            ' With OleDb, AddParam returns a positional "?", so reordering one
                            ' list without the other silently shifts values into the wrong
                            ' columns.
                            mSql = "Insert Into Billingdetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                            mSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                            mSql &= " Values (" & AddParam(TxtDocno.Text) & ","
                            mSql &= AddParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                            mSql &= "" & mRow + 1 & ","
                            ' Text columns pass through Convert.ToString, which turns a missing
                            ' cell into an empty string. Numeric cells go to AddParam as raw
                            ' objects, where Nothing becomes DBNull and the provider converts
                            ' anything else.
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acccode"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Accdes"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acctype"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Paytype"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Taxcalc"))) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Meterbeginno")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Meterendno")) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Usecount"))) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Quan")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Price")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Priceamount")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Moneytrade")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Moneytax")) & ","
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Amount")) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                            '=============== Accdatadetail
                            myCmd.Parameters.Clear()
                            ' Each saved grid line is mirrored as a voucher line under mRefDoc,
                            ' with the same item number. The line Amount goes to Recvmoney, with
                            ' Paymoney 0 and an empty Part.
                            mSql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                            mSql &= " Values (" & AddParam(mRefDoc) & ","
                            mSql &= "" & mRow + 1 & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acccode"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Accdes"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acctype"))) & ","
                            mSql &= AddParam(Convert.ToString(GridView.GetFocusedRowCellValue("Paytype"))) & ","
                            mSql &= "'" & "" & "',"
                            mSql &= AddParam(GridView.GetFocusedRowCellValue("Amount")) & ","
                            mSql &= "" & 0.0 & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        End If
                        GridView.MoveNext()
                    Next mRow
                    ' Returns the focus to the first row, which the loop left past the last row.
                    GridView.MoveFirst()

                    myCmd.Parameters.Clear()
                    ' Marks the receivable card line for the same Arcarddoc, Payitem and Roomcode
                    ' as paid. It copies the invoice totals and date, sets Totalremain to 0 and
                    ' Paystatus to 'Y'. If no line matches, the update changes nothing and raises
                    ' no error.
                    mSql = " Update Arcarddetail  Set "
                    mSql &= "Daypay=" & AddParam(CheckDate(TxtDays.DateTime)) & ","
                    mSql &= "Paydoc=" & AddParam(TxtDocno.Text) & ","
                    mSql &= "Totaltrade=" & TxtTotaltrade.Value & ","
                    mSql &= "Totaltax=" & TxtTotaltax.Value & ","
                    mSql &= "Totalamount=" & TxtTotalamount.Value & ","
                    mSql &= "Totaldepositmoney=" & TxtTotaldepositmoney.Value & ","
                    mSql &= "Totalreserve=" & TxtTotalreserve.Value & ","
                    mSql &= "Totalinsure=" & TxtTotalinsure.Value & ","
                    mSql &= "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
                    mSql &= "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
                    mSql &= "Totalall=" & TxtTotalall.Value & ","
                    ' VB evaluates + before &, so the sum is computed before it is appended. For
                    ' example, deposit 100, reserve 50, insure 0, reduction 20 and total 830 give
                    ' Totalpaymoney=1000.
                    mSql &= "Totalpaymoney=" & TxtTotaldepositmoney.Value + TxtTotalreserve.Value + TxtTotalinsure.Value + TxtTotalreducemoney.Value + TxtTotalall.Value & ","
                    mSql &= "Totalremain=" & 0.0 & ","
                    mSql &= "Paystatus='Y' "
                    mSql &= " Where Arcarddoc=" & AddParam(TxtArcarddoc.Text) & " "
                    mSql &= " And Payitem=" & AddParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & " "
                    mSql &= " And Roomcode=" & AddParam(TxtRoomcode.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    '=========== Reservemoney
                    Dim mReserveDoc As String = ""
                    myCmd.Parameters.Clear()
                    ' Keeps the number of any existing reserve row for this invoice, so the
                    ' re-created row keeps that number and the counter does not advance on each
                    ' edit.
                    mSql = "Select * From Reservemoney "
                    mSql &= " Where Refdoc=" & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mReserveDoc = mySqldr.Item("Docno")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    ' Every reserve row referencing the invoice is removed. A new row is inserted
                    ' only when the reserve total is above zero, so setting the reserve to zero
                    ' removes the entry.
                    mSql = " Delete From Reservemoney "
                    mSql &= " Where Refdoc= " & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    If TxtTotalreserve.Value > 0D Then
                        ' A new reserve number is drawn only when none existed before. The prefix
                        ' and counter are read from the first row of the Docno table.
                        If Trim(mReserveDoc).Length = 0 Then
                            myCmd.Parameters.Clear()
                            mSql = "Select * From Docno "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' For example, with Reservedocrun 41 the new number is the trimmed
                                ' Reservedocref followed by RunDigit(42), and 42 is written back.
                                ' The reader is closed before the update because the same
                                ' connection runs it.
                                mReserveDoc = Trim(mySqldr.Item("Reservedocref")) & RunDigit(mySqldr.Item("Reservedocrun") + 1)
                                Dim mRunno As Integer
                                mRunno = mySqldr.Item("Reservedocrun")
                                mRunno = mRunno + 1
                                mySqldr.Close()

                                myCmd.Parameters.Clear()
                                ' With no Where clause, the new counter goes to every row of
                                ' Docno, which fits the unfiltered Select that read its first row.
                                mSql = "Update Docno Set Reservedocrun=" & mRunno & ""
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                            ' The reader is closed here as well, for the case where Docno returned
                            ' no row and the inner Close never ran.
                            mySqldr.Close()

                        End If
                        Dim mPart As String = ""
                        Dim mGenCode As String = ""
                        Dim mGroup As String = ""
                        Dim mPayType As String = ""


                        myCmd.Parameters.Clear()
                        ' The reserve row takes its account from the first Acccode with Paytype
                        ' '21' in code order. If there is none, the four account fields stay empty
                        ' strings.
                        mSql = "Select * From Acccode "
                        mSql &= " Where Paytype='21' "
                        mSql &= " Order by Acccode "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mGenCode = mySqldr.Item("Acccode")
                            mPart = mySqldr.Item("Accdes")
                            mGroup = mySqldr.Item("Acctype")
                            mPayType = mySqldr.Item("Paytype")
                        End If
                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        ' The Part column receives the Payitem string, while the looked-up account
                        ' description goes to Accdes. Recvreserve is 0 and Payreserve is the
                        ' invoice's reserve total, so this row counts on the pay side of the
                        ' reserve balance computed below.
                        mSql = "Insert Into Reservemoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                        mSql &= "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvreserve, Payreserve, "
                        mSql &= " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                        mSql &= " Values (" & AddParam(mReserveDoc) & ","
                        mSql &= AddParam(TxtDocno.Text) & ","
                        mSql &= AddParam(CheckDate(TxtDays.DateTime)) & ","
                        mSql &= AddParam(TxtTimes.Text) & ","
                        mSql &= AddParam(TxtRoomcode.Text) & ","
                        mSql &= AddParam(TxtArcarddoc.Text) & ","
                        mSql &= AddParam(TxtDoccode.Text) & ","
                        mSql &= AddParam(TxtDoctitle.Text) & ","
                        mSql &= AddParam(TxtDocname.Text) & ","
                        mSql &= AddParam(TxtDocaddr1.Text) & ","
                        mSql &= AddParam(TxtDocaddr2.Text) & ","
                        mSql &= AddParam(TxtDoctel.Text) & ","
                        mSql &= AddParam(TxtDocemail.Text) & ","
                        mSql &= AddParam(TxtDocidcard.Text) & ","
                        mSql &= AddParam(TxtDocbranchcode.Text) & ","
                        mSql &= AddParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                        mSql &= "" & 0.0 & ","
                        mSql &= "" & TxtTotalreserve.Value & ","
                        mSql &= AddParam(mGenCode) & ","
                        mSql &= AddParam(mPart) & ","
                        mSql &= AddParam(mGroup) & ","
                        mSql &= AddParam(mPayType) & ","
                        mSql &= AddParam(TxtComments.Text) & ","
                        mSql &= AddParam(myUserCode) & ","
                        mSql &= AddParam(myUserName) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If

                    '=========== Insuremoney
                    Dim mInsureDoc As String = ""
                    myCmd.Parameters.Clear()
                    ' Insurance follows the same steps as the reserve block: keep any existing
                    ' number, delete the rows, re-insert when the total is positive, and take the
                    ' account from Paytype '22'.
                    mSql = "Select * From Insuremoney "
                    mSql &= " Where Refdoc=" & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mInsureDoc = mySqldr.Item("Docno")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    ' Deleting by Refdoc also clears the insurance row when the edited total is
                    ' now zero.
                    mSql = " Delete From Insuremoney "
                    mSql &= " Where Refdoc= " & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    If TxtTotalinsure.Value > 0D Then
                        ' A new insurance number comes from the Insuredocref prefix and the
                        ' Insuredocrun counter, only when the invoice had no insurance row before.
                        If Trim(mInsureDoc).Length = 0 Then
                            myCmd.Parameters.Clear()
                            mSql = "Select * From Docno "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' For example, Insuredocrun 7 gives the trimmed prefix followed by
                                ' RunDigit(8), and the stored counter becomes 8.
                                mInsureDoc = Trim(mySqldr.Item("Insuredocref")) & RunDigit(mySqldr.Item("Insuredocrun") + 1)
                                Dim mRunno As Integer
                                mRunno = mySqldr.Item("Insuredocrun")
                                mRunno = mRunno + 1
                                mySqldr.Close()

                                myCmd.Parameters.Clear()
                                ' This updates every Docno row, matching the unfiltered read
                                ' above.
                                mSql = "Update Docno Set Insuredocrun=" & mRunno & ""
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                            mySqldr.Close()

                        End If
                        Dim mPart As String = ""
                        Dim mGenCode As String = ""
                        Dim mGroup As String = ""
                        Dim mPayType As String = ""


                        myCmd.Parameters.Clear()
                        mSql = "Select * From Acccode "
                        ' The insurance account is the first Acccode with Paytype '22'. If none
                        ' exists, the account columns are stored as empty strings.
                        mSql &= " Where Paytype='22' "
                        mSql &= " Order by Acccode "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mGenCode = mySqldr.Item("Acccode")
                            mPart = mySqldr.Item("Accdes")
                            mGroup = mySqldr.Item("Acctype")
                            mPayType = mySqldr.Item("Paytype")
                        End If
                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        ' Same column layout as the reserve row. Recvinsure is 0 and Payinsure
                        ' carries the invoice's insurance total, and Part again holds the Payitem
                        ' string.
                        mSql = "Insert Into Insuremoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                        mSql &= "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvinsure, Payinsure, "
                        mSql &= " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                        mSql &= " Values (" & AddParam(mInsureDoc) & ","
                        mSql &= AddParam(TxtDocno.Text) & ","
                        mSql &= AddParam(CheckDate(TxtDays.DateTime)) & ","
                        mSql &= AddParam(TxtTimes.Text) & ","
                        mSql &= AddParam(TxtRoomcode.Text) & ","
                        mSql &= AddParam(TxtArcarddoc.Text) & ","
                        mSql &= AddParam(TxtDoccode.Text) & ","
                        mSql &= AddParam(TxtDoctitle.Text) & ","
                        mSql &= AddParam(TxtDocname.Text) & ","
                        mSql &= AddParam(TxtDocaddr1.Text) & ","
                        mSql &= AddParam(TxtDocaddr2.Text) & ","
                        mSql &= AddParam(TxtDoctel.Text) & ","
                        mSql &= AddParam(TxtDocemail.Text) & ","
                        mSql &= AddParam(TxtDocidcard.Text) & ","
                        mSql &= AddParam(TxtDocbranchcode.Text) & ","
                        mSql &= AddParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                        mSql &= "" & 0.0 & ","
                        mSql &= "" & TxtTotalinsure.Value & ","
                        mSql &= AddParam(mGenCode) & ","
                        mSql &= AddParam(mPart) & ","
                        mSql &= AddParam(mGroup) & ","
                        mSql &= AddParam(mPayType) & ","
                        mSql &= AddParam(TxtComments.Text) & ","
                        mSql &= AddParam(myUserCode) & ","
                        mSql &= AddParam(myUserName) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If

                    '=========== DepositMoney
                    Dim mDepositDoc As String = ""
                    myCmd.Parameters.Clear()
                    ' Deposits repeat the same steps with the Depositdocref and Depositdocrun
                    ' counter and Paytype '23'. The number is preserved when a deposit row already
                    ' exists for this invoice.
                    mSql = "Select * From Depositmoney "
                    mSql &= " Where Refdoc=" & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDepositDoc = mySqldr.Item("Docno")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    ' Every deposit row linked to the invoice is removed first. It is re-created
                    ' only while the deposit total is positive.
                    mSql = " Delete From Depositmoney "
                    mSql &= " Where Refdoc= " & AddParam(TxtDocno.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    If TxtTotaldepositmoney.Value > 0D Then
                        If Trim(mDepositDoc).Length = 0 Then
                            myCmd.Parameters.Clear()
                            mSql = "Select * From Docno "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' For example, Depositdocrun 120 yields the trimmed prefix
                                ' followed by RunDigit(121), and 121 is stored back.
                                mDepositDoc = Trim(mySqldr.Item("Depositdocref")) & RunDigit(mySqldr.Item("Depositdocrun") + 1)
                                Dim mDepositNo As Integer
                                mDepositNo = mySqldr.Item("Depositdocrun")
                                mDepositNo = mDepositNo + 1
                                mySqldr.Close()

                                myCmd.Parameters.Clear()
                                ' Without a Where clause this sets the counter on every Docno row.
                                mSql = "Update Docno Set Depositdocrun=" & mDepositNo & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            End If
                            mySqldr.Close()
                        End If

                        Dim mPart As String = ""
                        Dim mGenCode As String = ""
                        Dim mGroup As String = ""
                        Dim mPayType As String = ""


                        myCmd.Parameters.Clear()
                        mSql = "Select * From Acccode "
                        ' The deposit account is the first Acccode with Paytype '23' in code
                        ' order.
                        mSql &= " Where Paytype='23' "
                        mSql &= " Order by Acccode "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mGenCode = mySqldr.Item("Acccode")
                            mPart = mySqldr.Item("Accdes")
                            mGroup = mySqldr.Item("Acctype")
                            mPayType = mySqldr.Item("Paytype")
                        End If
                        mySqldr.Close()

                        myCmd.Parameters.Clear()
                        ' Recvdeposit is 0 and Paydeposit is the invoice's deposit total, so the
                        ' deposit balance below drops by that amount.
                        mSql = "Insert Into Depositmoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                        mSql &= "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvdeposit, Paydeposit, "
                        mSql &= " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                        mSql &= " Values (" & AddParam(mDepositDoc) & ","
                        mSql &= AddParam(TxtDocno.Text) & ","
                        mSql &= AddParam(CheckDate(TxtDays.DateTime)) & ","
                        mSql &= AddParam(TxtTimes.Text) & ","
                        mSql &= AddParam(TxtRoomcode.Text) & ","
                        mSql &= AddParam(TxtArcarddoc.Text) & ","
                        mSql &= AddParam(TxtDoccode.Text) & ","
                        mSql &= AddParam(TxtDoctitle.Text) & ","
                        mSql &= AddParam(TxtDocname.Text) & ","
                        mSql &= AddParam(TxtDocaddr1.Text) & ","
                        mSql &= AddParam(TxtDocaddr2.Text) & ","
                        mSql &= AddParam(TxtDoctel.Text) & ","
                        mSql &= AddParam(TxtDocemail.Text) & ","
                        mSql &= AddParam(TxtDocidcard.Text) & ","
                        mSql &= AddParam(TxtDocbranchcode.Text) & ","
                        mSql &= AddParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                        mSql &= "" & 0.0 & ","
                        mSql &= "" & TxtTotaldepositmoney.Value & ","
                        mSql &= AddParam(mGenCode) & ","
                        mSql &= AddParam(mPart) & ","
                        mSql &= AddParam(mGroup) & ","
                        mSql &= AddParam(mPayType) & ","
                        mSql &= AddParam(TxtComments.Text) & ","
                        mSql &= AddParam(myUserCode) & ","
                        mSql &= AddParam(myUserName) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If

                    ' The balances are recomputed from all rows for this room and card, after the
                    ' deletes and inserts above, so they include the rewritten rows and are not
                    ' adjusted incrementally.
                    Dim mTotalDeposits As Decimal = 0D
                    Dim mTotalPayDeposits As Decimal = 0D
                    myCmd.Parameters.Clear()
                    ' An aggregate over no matching rows still returns one row, with nulls.
                    ' IsDBNull then leaves both totals at 0.
                    mSql = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
                    mSql &= " Where Roomcode=" & AddParam(TxtRoomcode.Text) & "  "
                    mSql &= " And Arcarddoc=" & AddParam(TxtArcarddoc.Text) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvdeposits")) Then mTotalDeposits = mySqldr.Item("Recvdeposits")
                        If Not IsDBNull(mySqldr.Item("Paydeposits")) Then mTotalPayDeposits = mySqldr.Item("Paydeposits")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    mSql = "Update Arcardhead Set "
                    mSql &= "Totalrecvdeposit=" & mTotalDeposits & ","
                    mSql &= "Totalpaydeposit=" & mTotalPayDeposits & ","
                    ' Subtraction binds tighter than &, so the net is computed first. For example,
                    ' received 5000 and paid 1200 store Totaldepositmoney=3800.
                    mSql &= "Totaldepositmoney=" & mTotalDeposits - mTotalPayDeposits & " "
                    mSql &= " Where Roomcode=" & AddParam(TxtRoomcode.Text) & "  "
                    mSql &= " And Arcarddoc=" & AddParam(TxtArcarddoc.Text) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    Dim mTotalReserves As Decimal = 0D
                    Dim mTotalPayReserves As Decimal = 0D
                    myCmd.Parameters.Clear()
                    ' The reserve balance is rebuilt the same way from every Reservemoney row for
                    ' this room and card.
                    mSql = "Select Sum(Recvreserve) As Recvreserves, Sum(Payreserve) As Payreserves From Reservemoney "
                    mSql &= " Where Roomcode=" & AddParam(TxtRoomcode.Text) & "  "
                    mSql &= " And Arcarddoc=" & AddParam(TxtArcarddoc.Text) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvreserves")) Then mTotalReserves = mySqldr.Item("Recvreserves")
                        If Not IsDBNull(mySqldr.Item("Payreserves")) Then mTotalPayReserves = mySqldr.Item("Payreserves")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    mSql = "Update Arcardhead Set "
                    mSql &= "Totalrecvreserve=" & mTotalReserves & ","
                    mSql &= "Totalpayreserve=" & mTotalPayReserves & ","
                    ' The net reserve is received minus paid. Null sums have already been replaced
                    ' by 0.
                    mSql &= "Totalreservemoney=" & mTotalReserves - mTotalPayReserves & " "
                    mSql &= " Where Roomcode=" & AddParam(TxtRoomcode.Text) & "  "
                    mSql &= " And Arcarddoc=" & AddParam(TxtArcarddoc.Text) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    Dim mTotalInsure As Decimal = 0D
                    Dim mTotalPayInsure As Decimal = 0D
                    myCmd.Parameters.Clear()
                    ' The insurance balance is rebuilt the same way from every Insuremoney row for
                    ' this room and card.
                    mSql = "Select Sum(Recvinsure) As  Recvinsures, Sum(Payinsure) As Payinsures From Insuremoney "
                    mSql &= " Where Roomcode=" & AddParam(TxtRoomcode.Text) & "  "
                    mSql &= " And Arcarddoc=" & AddParam(TxtArcarddoc.Text) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvinsures")) Then mTotalInsure = mySqldr.Item("Recvinsures")
                        If Not IsDBNull(mySqldr.Item("Payinsures")) Then mTotalPayInsure = mySqldr.Item("Payinsures")
                    End If
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    mSql = "Update Arcardhead Set "
                    mSql &= "Totalrecvinsure=" & mTotalInsure & ","
                    mSql &= "Totalpayinsure=" & mTotalPayInsure & ","
                    ' The net insurance is received minus paid, written into the same Arcardhead
                    ' row keyed by Roomcode and Arcarddoc.
                    mSql &= "Totalinsuremoney=" & mTotalInsure - mTotalPayInsure & " "
                    mSql &= " Where Roomcode=" & AddParam(TxtRoomcode.Text) & "  "
                    mSql &= " And Arcarddoc=" & AddParam(TxtArcarddoc.Text) & "  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
            End If
            ' The log routine for the active provider receives the connection, command and
            ' transaction. Its "E" entry is written inside the same transaction and is saved only
            ' when the edit commits.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Nothing is permanent until this commit. Any exception thrown before it sends control
            ' to the Catch and its rollback.
            myTr.Commit()
            myConn.Close()

            ' The form is cleared only when the myClearText setting is "Y". Otherwise the saved
            ' values stay on screen.
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            ' The error text is shown and the transaction rolled back. The inner Try swallows a
            ' failure of Rollback itself, such as when the error occurred before BeginTransaction
            ' ran.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs after success, after an error and after each Exit Sub inside the Try. It puts
            ' the caption back into Add mode through SetMode and closes the connection again.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

#If False Then ' The same member stands in another piece of this class.
    Private Function AddParam(ByVal mValue As Object) As String
        Dim mParam As IDbDataParameter = myCmd.CreateParameter()
        mParam.ParameterName = "@p" & myCmd.Parameters.Count
        If mValue Is Nothing Then
            mParam.Value = DBNull.Value
        Else
            mParam.Value = mValue
        End If
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return mParam.ParameterName
    End Function
#End If

End Class
