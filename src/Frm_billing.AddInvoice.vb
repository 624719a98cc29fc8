' Saves a new billing document from the form in one database transaction and rolls it all back on
' any error. AddData first checks the header fields and the grid. It then rejects a document
' number that already exists and a still-open bill for the same card and period. If enabled, it
' takes billing and tax numbers from the counters in the Docno table. Inside the transaction it
' writes the bill header and lines, an accounting entry when the grand total is positive, the paid
' card detail, the reserve, insurance and deposit payouts, and the recomputed card balances, then
' logs and commits. Every statement shares the form's connection, command and reader objects, so
' ClearParams must run before each statement is built, because AddParam names parameters from the
' command's current count.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraEditors.Repository
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports Infragistics.Win

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    Private Sub AddData()
        ' A value of "N" in mCanadd ends the save without any message; every other value,
        ' including empty, lets it continue.
        If mCanadd = "N" Then Exit Sub
        ' The checks below run before any connection is opened. Each shows its own warning and
        ' stops at the first failure, so nothing is written unless the document number, tax
        ' document, book code and at least one grid row are present.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The tax document field must be filled even when tax numbering later replaces its text
        ' with a generated number.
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
        ' Counts grid rows that have a non-empty account code. A grid holding only blank rows gets
        ' the same warning as an empty grid, because only rows with a code are saved further down.
        Dim iNum As Integer
        iNum = 0
        For I = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(I, GridView.Columns("Acccode")) <> "" Then
                iNum = iNum + 1
            End If
        Next
        If iNum = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The user must confirm with Yes; answering No leaves the form and the database untouched.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Picks the provider objects from myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is
        ' MySQL. The casts in the logging step near the end depend on this same choice.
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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select
        Dim mySQL As String
        mySQL = vbNullString
        Try
            ' An already open connection is closed first, so it is always reopened with the
            ' current myStrConn.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ClearParams()
            ' Rejects the save when a type-1 billing header with this document number already
            ' exists. This check and the next one run before the transaction is begun.
            mySQL = "Select * From Billinghead Where Docno=" & AddTextParam(TxtDocno.Text) & " "
            mySQL = mySQL & " And Refdoctype='1' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row if there is one, and HasRows tells whether the query
            ' matched. The reader is closed on both branches before the connection runs another
            ' statement.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            ClearParams()
            ' Blocks a second open bill (status N) for the same card and period. The message
            ' appends the Docno of the bill found, so the user can locate it.
            mySQL = "Select * From Billinghead Where Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & " "
            ' The period key is the year text, a hyphen, then the first two characters of the
            ' month combo, so a month entry starting with 03 gives <year>-03. The same key is
            ' rebuilt for every insert and update below, and they must all match exactly.
            mySQL = mySQL & " And Payitem=" & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & " "
            mySQL = mySQL & " And Billingstatus='N' "
            mySQL = mySQL & " And Refdoctype='1' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mWarningMsg3 & " (" & mySqldr("Docno") & ")", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            ' From here every write carries myTr, so the counters, header, lines and balances are
            ' committed together or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim myRd As Integer
            Dim myRT As Integer
            Dim myRtax As Integer
            Dim myRR As Integer
            Dim myRd3 As Integer
            Dim myRd2 As Integer
            Dim mBookingdoc As String
            Dim mRd2Lineno As Integer
            Dim cal_Totaltax As Decimal
            ' With both flags set to Y, the next billing number is generated from the Docno
            ' counter row and overwrites TxtDocno, which every later insert reads. The counter is
            ' written back inside the transaction, so a rollback also restores it.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ClearParams()
                    mySQL = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The number is the trimmed prefix followed by RunDigit applied to the
                        ' stored run plus one. With a stored run of 41, the document uses 42 and
                        ' 42 is saved back as the run.
                        TxtDocno.Text = Trim(mySqldr("Billingdocref")) & RunDigit(mySqldr("Billingdocrun") + 1)
                        myRd = mySqldr("Billingdocrun")
                        myRd = myRd + 1
                        ' The reader must be closed before the update runs on the same connection.
                        ' The second Close after the If covers the case where no counter row
                        ' exists.
                        mySqldr.Close()
                        mySQL = "Update Docno Set Billingdocrun=" & myRd & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If
            If myRunDoc = "Y" Then
                ' Tax document numbering is controlled by its own flag, independent of billing
                ' numbering.
                If mChkruntax = "Y" Then
                    ClearParams()
                    mySQL = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' A tax type whose first character is 3 draws from the Temp counter pair;
                        ' every other tax type uses the Tax counter pair, so the two series
                        ' advance separately.
                        If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                            ' Unlike the billing and other document numbers, the tax numbers are
                            ' built from the prefix without trimming it.
                            TxtTaxdoc.Text = mySqldr("Tempdocref") & RunDigit(mySqldr("Tempdocrun") + 1)
                            myRtax = mySqldr("Tempdocrun")
                            myRtax = myRtax + 1
                            mySqldr.Close()
                            ' Only the Temp run is advanced on this branch; the Tax run keeps its
                            ' value.
                            mySQL = "Update Docno Set Tempdocrun=" & myRtax & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            TxtTaxdoc.Text = mySqldr("Taxdocref") & RunDigit(mySqldr("Taxdocrun") + 1)
                            myRT = mySqldr("Taxdocrun")
                            myRT = myRT + 1
                            mySqldr.Close()
                            mySQL = "Update Docno Set Taxdocrun=" & myRT & ""
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    End If
                    mySqldr.Close()
                End If
            End If
            ' The column list must stay in the same order as the values appended below, because
            ' with OleDb every placeholder is a bare ? matched by position.
            mySQL = "Insert Into Billinghead (Docno, Days, Times, Refdoctype, Refdoctrans, Roomcode, Arcarddoc, Payitem,  " & _
                    " Dateline, Doccode, Doctitle, Docname, Docaddr1, Docaddr2, Doctel, Docfax, Docemail, Docidcard, Docbranchcode, " & _
                    " Taxtype, Taxrate, Taxdoc, Saletype, Totaltrade, Totaltax, Totalamount, Totaldepositmoney, Totalreserve, " & _
                    "  Totalinsure, Totalreducepercent, Totalreducemoney, Totalall, Comments, Billingstatus, Usercode, Username ) "
            ' Parameters are cleared after the column text and before the first value, so naming
            ' starts again at @p0 for this statement.
            ClearParams()
            mySQL = mySQL & " Values (" & AddTextParam(TxtDocno.Text) & ","
            mySQL = mySQL & AddTextParam(CheckDate(TxtDays.DateTime)) & ","
            mySQL = mySQL & AddTextParam(TxtTimes.Text) & ","
            ' Refdoctype is fixed at 1, the same value both duplicate checks filter on.
            mySQL = mySQL & "'1',"
            mySQL = mySQL & AddTextParam(TxtRefdoctrans.Text) & ","
            mySQL = mySQL & AddTextParam(TxtRoomcode.Text) & ","
            mySQL = mySQL & AddTextParam(TxtArcarddoc.Text) & ","
            mySQL = mySQL & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
            mySQL = mySQL & AddTextParam(CheckDate(TxtDateline.DateTime)) & ","
            mySQL = mySQL & AddTextParam(TxtDoccode.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDoctitle.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocname.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocaddr1.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocaddr2.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDoctel.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocfax.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocemail.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocidcard.Text) & ","
            mySQL = mySQL & AddTextParam(TxtDocbranchcode.Text) & ","
            mySQL = mySQL & AddTextParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
            ' The tax rate and the totals are appended as text taken from the numeric editors'
            ' values, not as parameters.
            mySQL = mySQL & "" & TxtTaxrate.Value & ","
            mySQL = mySQL & AddTextParam(TxtTaxdoc.Text) & ","
            mySQL = mySQL & AddTextParam(Mid(ComboSaletype.Text, 1, 1)) & ","
            mySQL = mySQL & "" & TxtTotaltrade.Value & ","
            mySQL = mySQL & "" & TxtTotaltax.Value & ","
            mySQL = mySQL & "" & TxtTotalamount.Value & ","
            mySQL = mySQL & "" & TxtTotaldepositmoney.Value & ","
            mySQL = mySQL & "" & TxtTotalreserve.Value & ","
            mySQL = mySQL & "" & TxtTotalinsure.Value & ","
            mySQL = mySQL & "" & TxtTotalreducepercent.Value & ","
            mySQL = mySQL & "" & TxtTotalreducemoney.Value & ","
            mySQL = mySQL & "" & TxtTotalall.Value & ","
            mySQL = mySQL & AddTextParam(TxtComments.Text) & ","
            ' A new bill is stored with status N, which is the status the open-bill check above
            ' searches for.
            mySQL = mySQL & "'N',"
            mySQL = mySQL & AddTextParam(myUserCode) & ","
            mySQL = mySQL & AddTextParam(myUserName) & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' An accounting document number is taken from the Accdata counter on every save, even
            ' when the total below is not positive and no accounting rows use it. If the Docno row
            ' is missing, the number stays empty.
            mBookingdoc = ""
            ClearParams()
            mySQL = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mBookingdoc = Trim(mySqldr("Accdatadocref")) & RunDigit(mySqldr("Accdatadocrun") + 1)
                myRd2 = mySqldr("Accdatadocrun")
                myRd2 = myRd2 + 1
                mySqldr.Close()
                ' The new run is written back inside the transaction, like the other counters, and
                ' the reader was closed first.
                mySQL = "Update Docno Set Accdatadocrun=" & myRd2 & ""
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            mySqldr.Close()
            ' An accounting header is written only for a positive grand total. Zero or negative
            ' totals skip it and also skip the accounting lines in the loop below.
            If TxtTotalall.Value > 0 Then
                ClearParams()
                mySQL = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
                mySQL = mySQL & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
                ' The accounting header is keyed by the allocated booking number; the billing
                ' number goes into Refdoc to link the two.
                mySQL = mySQL & " Values (" & AddTextParam(mBookingdoc) & ","
                mySQL = mySQL & AddTextParam(CheckDate(TxtDays.DateTime)) & ","
                mySQL = mySQL & AddTextParam(TxtTimes.Text) & ","
                ' The source columns record the form name and the ShowFormText result for the form
                ' caption.
                mySQL = mySQL & AddTextParam(Me.Name) & ","
                mySQL = mySQL & AddTextParam(ShowFormText(Me.Text)) & ","
                mySQL = mySQL & AddTextParam(TxtDocno.Text) & ","
                mySQL = mySQL & AddTextParam(LbBookcode.Text) & ","
                mySQL = mySQL & AddTextParam(LbBookdes.Text) & ","
                mySQL = mySQL & AddTextParam(LbBookname.Text) & ","
                mySQL = mySQL & AddTextParam(LbBookacc.Text) & ","
                ' The whole grand total goes into the receive column, and the pay column is 0 for
                ' this entry.
                mySQL = mySQL & "" & TxtTotalall.Value & ","
                mySQL = mySQL & "" & 0.0 & ","
                mySQL = mySQL & "'N',"
                mySQL = mySQL & AddTextParam(myUserCode) & ","
                mySQL = mySQL & AddTextParam(myUserName) & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            ' Lines are read through the focused row, so the loop first focuses the first row. It
            ' must call MoveNext at the end of every pass, including passes that skip a blank row.
            GridView.MoveFirst()
            cal_Totaltax = 0
            For mRd2Lineno = 0 To GridView.RowCount - 1
                ' Rows with an empty account code are skipped, but the item number still comes
                ' from the loop index. With a blank second row, the third row is saved as item 3
                ' and no item 2 exists.
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    ClearParams()
                    mySQL = "Insert Into Billingdetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                    mySQL = mySQL & " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    ' Each line is keyed by the billing number and the period key, with Items set
                    ' to the loop index plus 1.
                    mySQL = mySQL & " Values (" & AddTextParam(TxtDocno.Text) & ","
                    mySQL = mySQL & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                    mySQL = mySQL & "" & mRd2Lineno + 1 & ","
                    mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Acccode")) & ","
                    mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Accdes")) & ","
                    mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Acctype")) & ","
                    mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Paytype")) & ","
                    mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Taxcalc")) & ","
                    ' Meter readings, quantities and money columns go through AddParam, so they
                    ' keep their grid values and Nothing becomes a database null. The text columns
                    ' go through AddTextParam.
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Meterbeginno")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Meterendno")) & ","
                    mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Price")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Priceamount")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Moneytrade")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Moneytax")) & ","
                    mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Amount")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' When the grand total is positive, each saved line also gets an accounting
                    ' line under the booking number. It uses the same item number, puts the line
                    ' Amount in received money and puts 0 in paid money.
                    If TxtTotalall.Value > 0 Then
                        ClearParams()
                        mySQL = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                        mySQL = mySQL & " Values (" & AddTextParam(mBookingdoc) & ","
                        mySQL = mySQL & "" & mRd2Lineno + 1 & ","
                        mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Acccode")) & ","
                        mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Accdes")) & ","
                        mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Acctype")) & ","
                        mySQL = mySQL & AddTextParam(GridView.GetFocusedRowCellValue("Paytype")) & ","
                        ' Part is left as an empty string on accounting lines.
                        mySQL = mySQL & "'',"
                        mySQL = mySQL & AddParam(GridView.GetFocusedRowCellValue("Amount")) & ","
                        mySQL = mySQL & "" & 0.0 & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                End If
                GridView.MoveNext()
            Next
            ' Focus is returned to the first row once every line has been written.
            GridView.MoveFirst()
            ClearParams()
            ' Marks the card's detail row for this room and period as paid, copies the bill totals
            ' onto it and sets the remainder to 0.
            mySQL = " Update Arcarddetail  Set "
            mySQL = mySQL & "Daypay=" & AddTextParam(CheckDate(TxtDays.DateTime)) & ","
            mySQL = mySQL & "Paydoc=" & AddTextParam(TxtDocno.Text) & ","
            mySQL = mySQL & "Totaltrade=" & TxtTotaltrade.Value & ","
            mySQL = mySQL & "Totaltax=" & TxtTotaltax.Value & ","
            mySQL = mySQL & "Totalamount=" & TxtTotalamount.Value & ","
            mySQL = mySQL & "Totaldepositmoney=" & TxtTotaldepositmoney.Value & ","
            mySQL = mySQL & "Totalreserve=" & TxtTotalreserve.Value & ","
            mySQL = mySQL & "Totalinsure=" & TxtTotalinsure.Value & ","
            mySQL = mySQL & "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
            mySQL = mySQL & "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
            mySQL = mySQL & "Totalall=" & TxtTotalall.Value & ","
            ' The paid amount adds deposit, reserve, insurance and reduction money to the grand
            ' total; for example, 100 + 50 + 0 + 20 + 830 gives 1000.
            mySQL = mySQL & "Totalpaymoney=" & TxtTotaldepositmoney.Value + TxtTotalreserve.Value + TxtTotalinsure.Value + TxtTotalreducemoney.Value + TxtTotalall.Value & ","
            mySQL = mySQL & "Totalremain=" & 0.0 & ","
            mySQL = mySQL & "Paystatus='Y' "
            ' The update matches card, period and room together, so it changes no row unless a
            ' detail row carries all three values.
            mySQL = mySQL & " Where Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & " "
            mySQL = mySQL & " And Payitem=" & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & " "
            mySQL = mySQL & " And Roomcode=" & AddTextParam(TxtRoomcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' A positive reserve amount produces a Reservemoney row with its own number from the
            ' Reserve counter pair. Zero or a negative amount skips the block, and no number is
            ' used.
            If TxtTotalreserve.Value > 0 Then
                Dim mReserve As String
                Dim mReserveaccode As String
                Dim mReserveacdes As String
                Dim mReserveactype As String
                Dim mReservepaytype As String
                mReserve = ""
                ClearParams()
                mySQL = "Select * From Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' With a stored run of 7, the reserve document uses 8 and 8 becomes the new
                    ' run.
                    mReserve = Trim(mySqldr("Reservedocref")) & RunDigit(mySqldr("Reservedocrun") + 1)
                    myRR = mySqldr("Reservedocrun")
                    myRR = myRR + 1
                    mySqldr.Close()
                    mySQL = "Update Docno Set Reservedocrun=" & myRR & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                mySqldr.Close()
                mReserveaccode = ""
                mReserveacdes = ""
                mReserveactype = ""
                mReservepaytype = ""

                ' Takes the lowest account code with pay type 21 as the reserve account. When none
                ' exists, the four account fields are inserted as empty strings.
                mySQL = "Select * From Acccode "
                mySQL = mySQL & " Where Paytype='21' "
                mySQL = mySQL & " Order by Acccode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mReserveaccode = mySqldr("Acccode")
                    mReserveacdes = mySqldr("Accdes")
                    mReserveactype = mySqldr("Acctype")
                    mReservepaytype = mySqldr("Paytype")
                End If
                mySqldr.Close()

                ' Refdoc ties the reserve movement to this bill, and the customer fields are
                ' copied from the form header.
                mySQL = "Insert Into Reservemoney (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                mySQL = mySQL & "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvreserve, Payreserve, "
                mySQL = mySQL & " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                ClearParams()
                mySQL = mySQL & " Values (" & AddTextParam(mReserve) & ","
                mySQL = mySQL & AddTextParam(TxtDocno.Text) & ","
                mySQL = mySQL & AddTextParam(CheckDate(TxtDays.DateTime)) & ","
                mySQL = mySQL & AddTextParam(TxtTimes.Text) & ","
                mySQL = mySQL & AddTextParam(TxtRoomcode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtArcarddoc.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoccode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoctitle.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocname.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocaddr1.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocaddr2.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoctel.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocemail.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocidcard.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocbranchcode.Text) & ","
                ' Part holds the billing period key, Recvreserve gets 0 and Payreserve gets the
                ' reserve amount, so this bill is recorded as money paid out of the reserve.
                mySQL = mySQL & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                mySQL = mySQL & "" & 0.0 & ","
                mySQL = mySQL & "" & TxtTotalreserve.Value & ","
                mySQL = mySQL & AddTextParam(mReserveaccode) & ","
                mySQL = mySQL & AddTextParam(mReserveacdes) & ","
                mySQL = mySQL & AddTextParam(mReserveactype) & ","
                mySQL = mySQL & AddTextParam(mReservepaytype) & ","
                mySQL = mySQL & AddTextParam(TxtComments.Text) & ","
                mySQL = mySQL & AddTextParam(myUserCode) & ","
                mySQL = mySQL & AddTextParam(myUserName) & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            ' Insurance follows the reserve pattern: the Insure counter pair, the lowest account
            ' of pay type 22, and the amount in Payinsure with 0 received.
            If TxtTotalinsure.Value > 0 Then
                Dim mInsure As String
                Dim mInsureaccode As String
                Dim mInsureacdes As String
                Dim mInsureactype As String
                Dim mInsurepaytype As String
                Dim myRI As Integer
                mInsure = ""
                ClearParams()
                mySQL = "Select * From Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mInsure = Trim(mySqldr("Insuredocref")) & RunDigit(mySqldr("Insuredocrun") + 1)
                    myRI = mySqldr("Insuredocrun")
                    myRI = myRI + 1
                    mySqldr.Close()
                    mySQL = "Update Docno Set Insuredocrun=" & myRI & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                mySqldr.Close()
                mInsureaccode = ""
                mInsureacdes = ""
                mInsureactype = ""
                mInsurepaytype = ""
                mySQL = "Select * From Acccode "
                mySQL = mySQL & " Where Paytype='22' "
                mySQL = mySQL & " Order by Acccode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mInsureaccode = mySqldr("Acccode")
                    mInsureacdes = mySqldr("Accdes")
                    mInsureactype = mySqldr("Acctype")
                    mInsurepaytype = mySqldr("Paytype")
                End If
                mySqldr.Close()
                mySQL = "Insert Into Insuremoney (Docno, Refdoc, Days,  Times, Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                mySQL = mySQL & "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvinsure, Payinsure, "
                mySQL = mySQL & " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                ClearParams()
                mySQL = mySQL & " Values (" & AddTextParam(mInsure) & ","
                mySQL = mySQL & AddTextParam(TxtDocno.Text) & ","
                mySQL = mySQL & AddTextParam(CheckDate(TxtDays.DateTime)) & ","
                mySQL = mySQL & AddTextParam(TxtTimes.Text) & ","
                mySQL = mySQL & AddTextParam(TxtRoomcode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtArcarddoc.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoccode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoctitle.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocname.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocaddr1.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocaddr2.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoctel.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocemail.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocidcard.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocbranchcode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                mySQL = mySQL & "" & 0.0 & ","
                mySQL = mySQL & "" & TxtTotalinsure.Value & ","
                mySQL = mySQL & AddTextParam(mInsureaccode) & ","
                mySQL = mySQL & AddTextParam(mInsureacdes) & ","
                mySQL = mySQL & AddTextParam(mInsureactype) & ","
                mySQL = mySQL & AddTextParam(mInsurepaytype) & ","
                mySQL = mySQL & AddTextParam(TxtComments.Text) & ","
                mySQL = mySQL & AddTextParam(myUserCode) & ","
                mySQL = mySQL & AddTextParam(myUserName) & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            ' Deposit follows the same pattern: the Deposit counter pair, the lowest account of
            ' pay type 23, and the amount in Paydeposit with 0 received.
            If TxtTotaldepositmoney.Value > 0 Then
                Dim mDeposit As String
                Dim mDepositaccode As String
                Dim mDepositacdes As String
                Dim mDepositactype As String
                Dim mDepositpaytype As String
                mDeposit = ""
                ClearParams()
                mySQL = "Select * From Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mDeposit = Trim(mySqldr("Depositdocref")) & RunDigit(mySqldr("Depositdocrun") + 1)
                    myRd3 = mySqldr("Depositdocrun")
                    myRd3 = myRd3 + 1
                    mySqldr.Close()
                    mySQL = "Update Docno Set Depositdocrun=" & myRd3 & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                mySqldr.Close()
                mDepositaccode = ""
                mDepositacdes = ""
                mDepositactype = ""
                mDepositpaytype = ""
                mySQL = "Select * From Acccode "
                mySQL = mySQL & " Where Paytype='23' "
                mySQL = mySQL & " Order by Acccode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mDepositaccode = mySqldr("Acccode")
                    mDepositacdes = mySqldr("Accdes")
                    mDepositactype = mySqldr("Acctype")
                    mDepositpaytype = mySqldr("Paytype")
                End If
                mySqldr.Close()
                mySQL = "Insert Into Depositmoney (Docno, Refdoc, Days, Times,  Roomcode, Arcarddoc, Doccode, Doctitle, Docname,  "
                mySQL = mySQL & "  Docaddr1, Docaddr2, Doctel, Docemail, Docidcard, Docbranchcode, Part, Recvdeposit, Paydeposit, "
                mySQL = mySQL & " Acccode, Accdes, Acctype, Paytype, Comments, Usercode, Username) "
                ClearParams()
                mySQL = mySQL & " Values (" & AddTextParam(mDeposit) & ","
                mySQL = mySQL & AddTextParam(TxtDocno.Text) & ","
                mySQL = mySQL & AddTextParam(CheckDate(TxtDays.DateTime)) & ","
                mySQL = mySQL & AddTextParam(TxtTimes.Text) & ","
                mySQL = mySQL & AddTextParam(TxtRoomcode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtArcarddoc.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoccode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoctitle.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocname.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocaddr1.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocaddr2.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDoctel.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocemail.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocidcard.Text) & ","
                mySQL = mySQL & AddTextParam(TxtDocbranchcode.Text) & ","
                mySQL = mySQL & AddTextParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                mySQL = mySQL & "" & 0.0 & ","
                mySQL = mySQL & "" & TxtTotaldepositmoney.Value & ","
                mySQL = mySQL & AddTextParam(mDepositaccode) & ","
                mySQL = mySQL & AddTextParam(mDepositacdes) & ","
                mySQL = mySQL & AddTextParam(mDepositactype) & ","
                mySQL = mySQL & AddTextParam(mDepositpaytype) & ","
                mySQL = mySQL & AddTextParam(TxtComments.Text) & ","
                mySQL = mySQL & AddTextParam(myUserCode) & ","
                mySQL = mySQL & AddTextParam(myUserName) & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            ' The three balance refreshes below run after the payout inserts and inside the same
            ' transaction, so their sums already include this bill's rows.
            Dim mTotalrecvdeposit As Decimal
            Dim mTotalpaydeposit As Decimal
            mTotalrecvdeposit = 0
            mTotalpaydeposit = 0
            ClearParams()
            ' Sums all deposit movements for this room and card. Sum returns null when no rows
            ' match, which is why each field is checked with IsDBNull and otherwise left at 0.
            mySQL = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
            mySQL = mySQL & " Where Roomcode=" & AddTextParam(TxtRoomcode.Text) & "  "
            mySQL = mySQL & " And Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvdeposits")) Then mTotalrecvdeposit = mySqldr("Recvdeposits")
                If Not IsDBNull(mySqldr("Paydeposits")) Then mTotalpaydeposit = mySqldr("Paydeposits")
            End If
            mySqldr.Close()
            ClearParams()
            mySQL = "Update Arcardhead Set "
            mySQL = mySQL & "Totalrecvdeposit=" & mTotalrecvdeposit & ","
            mySQL = mySQL & "Totalpaydeposit=" & mTotalpaydeposit & ","
            ' The stored balance is received minus paid; for example, 3000 received and 1000 paid
            ' leaves 2000, and a negative result is written as it is.
            mySQL = mySQL & "Totaldepositmoney=" & mTotalrecvdeposit - mTotalpaydeposit & " "
            mySQL = mySQL & " Where Roomcode=" & AddTextParam(TxtRoomcode.Text) & "  "
            mySQL = mySQL & " And Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The reserve balance is rebuilt the same way from Reservemoney, with the received
            ' total, the paid total and their difference.
            Dim mTotalrecvreserve As Decimal
            Dim mTotalpayreserve As Decimal
            mTotalrecvreserve = 0
            mTotalpayreserve = 0
            ClearParams()
            mySQL = "Select Sum(Recvreserve) As Recvreserves, Sum(Payreserve) As Payreserves From Reservemoney "
            mySQL = mySQL & " Where Roomcode=" & AddTextParam(TxtRoomcode.Text) & "  "
            mySQL = mySQL & " And Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvreserves")) Then mTotalrecvreserve = mySqldr("Recvreserves")
                If Not IsDBNull(mySqldr("Payreserves")) Then mTotalpayreserve = mySqldr("Payreserves")
            End If
            mySqldr.Close()
            ClearParams()
            mySQL = "Update Arcardhead Set "
            mySQL = mySQL & "Totalrecvreserve=" & mTotalrecvreserve & ","
            mySQL = mySQL & "Totalpayreserve=" & mTotalpayreserve & ","
            mySQL = mySQL & "Totalreservemoney=" & mTotalrecvreserve - mTotalpayreserve & " "
            mySQL = mySQL & " Where Roomcode=" & AddTextParam(TxtRoomcode.Text) & "  "
            mySQL = mySQL & " And Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The insurance balance is rebuilt the same way from Insuremoney.
            Dim mTotalrecvinsure As Decimal
            Dim mTotalpayinsure As Decimal
            mTotalrecvinsure = 0
            mTotalpayinsure = 0
            ClearParams()
            mySQL = "Select Sum(Recvinsure) As  Recvinsures, Sum(Payinsure) As Payinsures From Insuremoney "
            mySQL = mySQL & " Where Roomcode=" & AddTextParam(TxtRoomcode.Text) & "  "
            mySQL = mySQL & " And Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvinsures")) Then mTotalrecvinsure = mySqldr("Recvinsures")
                If Not IsDBNull(mySqldr("Payinsures")) Then mTotalpayinsure = mySqldr("Payinsures")
            End If
            mySqldr.Close()
            ClearParams()
            mySQL = "Update Arcardhead Set "
            mySQL = mySQL & "Totalrecvinsure=" & mTotalrecvinsure & ","
            mySQL = mySQL & "Totalpayinsure=" & mTotalpayinsure & ","
            mySQL = mySQL & "Totalinsuremoney=" & mTotalrecvinsure - mTotalpayinsure & " "
            mySQL = mySQL & " Where Roomcode=" & AddTextParam(TxtRoomcode.Text) & "  "
            mySQL = mySQL & " And Arcarddoc=" & AddTextParam(TxtArcarddoc.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The log entry with action A is written through the helper that matches the provider
            ' chosen at the top. It is handed the live connection, command and transaction before
            ' Commit.
            ClearParams()
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", CType(myConn, MySqlConnection), CType(myCmd, MySqlCommand), CType(myTr, MySqlTransaction))
            End Select
            ' Commit comes last, after the log call.
            myTr.Commit()
            myConn.Close()
            ' Form fields are cleared only after a successful commit, and only when myClearText is
            ' Y.
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' On any failure the error text is shown and the transaction is rolled back. An
            ' exception from Rollback itself, for example when this call failed before
            ' BeginTransaction, is ignored so the first message stays the one the user sees.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch ex2 As Exception
            End Try
        Finally
            ' The connection is closed on every path; closing an already closed ADO.NET connection
            ' has no effect.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empties the shared command's parameters through IDbCommand, so the same call works for all
    ''' three providers. It must run before each statement that adds parameters; otherwise, leftover
    ''' parameters from the previous statement stay on the command.
    ''' </summary>
    Private Sub ClearParams()
        CType(myCmd, IDbCommand).Parameters.Clear()
    End Sub

    Private Function AddParam(ByVal value As Object) As String
        Dim cmd As IDbCommand = CType(myCmd, IDbCommand)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@p" & cmd.Parameters.Count
        If value Is Nothing Then
            p.Value = DBNull.Value
        Else
            p.Value = value
        End If
        cmd.Parameters.Add(p)
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function

    ''' <summary>
    ''' Converts the value to a string before adding it. Convert.ToString turns Nothing and DBNull
    ''' into an empty string, so text columns receive an empty string rather than a database null.
    ''' </summary>
    Private Function AddTextParam(ByVal value As Object) As String
        Return AddParam(Convert.ToString(value))
    End Function

End Class
