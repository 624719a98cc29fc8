' Builds or reloads the monthly charge calculation for one receivable card and one pay period,
' filling the form's header fields, balance labels and detail grid. CalcData first checks the
' month, year and card fields, then opens a connection for the configured provider and looks for
' an open calculation header for that card and period. If one exists, it is shown for editing.
' Otherwise, once the user confirms, detail lines are built from the card's rent, its water and
' electric readings, its recurring room charges and other pending payments. The form-level
' connection, command, reader and adapter are reused step after step, so each reader is closed
' before the next command runs. Reserve, insurance and deposit balances are recomputed in both
' paths, and CalcMoney runs over the bound grid at the end.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    Private Sub CalcData()
        ' When mCanadd is "N" the method returns without a message, before the Try begins, so the
        ' Finally block and its mChkLoop assignment are not reached either.
        If mCanadd = "N" Then Return
        ' The first two characters are empty only when ComboMonth has no text. These two
        ' characters become the month part of every pay item key below, so the combo text is
        ' expected to start with a two-digit month such as "07".
        If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The year text is used unchecked as the first four characters of the pay item and is
        ' later converted to an Integer. A non-numeric year fails inside the Try and ends in the
        ' error message.
        If TxtYear.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Every query below is keyed on the card document number, so an empty value stops the
        ' method before any connection is opened.
        If TxtArcarddoc.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' myDatabasetype picks the provider: 0 builds OleDb objects, 1 SqlClient objects and 2
        ' MySQL objects. Any other value leaves myConn and myCmd as they were before the call. The
        ' same three-way choice is repeated below each time a data adapter is needed.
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

        Dim mysql, mydocno As String
        mysql = ""
        Try
            With myConn
                ' ConnectionString can only be assigned while the connection is closed, so an open
                ' connection is closed first, then pointed at myStrConn and reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' myresult stays True only when no open calculation exists for this card and period.
            ' It later decides whether detail lines are generated (True) or the stored document is
            ' only shown (False).
            Dim myresult As Boolean
            myresult = True
            mydocno = ""
            'เช็ค Content
            mysql = "Select *  From Calccardhead  Where Arcarddoc=@Arcarddoc "
            ' The pay item key is the year text, a dash and the two month digits, so month text
            ' "07" gives "<year>-07". Only headers with Calccardstatus 'N' match, so documents
            ' cancelled to 'C' further down are ignored here.
            mysql = mysql & " And Payitem=@Payitem "
            mysql = mysql & " And Calccardstatus='N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                mySqldr = .ExecuteReader
            End With
            ' Read positions the reader on the first matching row so that Item can read its
            ' columns. HasRows then tells whether any open header exists. If several headers
            ' match, only the first is loaded.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Finding a header switches the caption to edit mode through SetMode and clears
                ' myresult, so the line-generation block further down is skipped.
                Me.Text = SetMode(mFormtext, "Edit")
                myresult = False
                TxtDocno.Text = mySqldr.Item("Docno")
                mydocno = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                ' Payitem is stored as year, dash and month, so characters 6-7 give the month and
                ' characters 1-4 the year. For "xxxx-07", CInt("07") = 7 and SelectedIndex becomes
                ' 6. This relies on the combo listing the months in order from index 0.
                ComboMonth.SelectedIndex = CInt(Mid(mySqldr.Item("Payitem"), 6, 2)) - 1
                TxtYear.Text = Mid(mySqldr.Item("Payitem"), 1, 4)
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtRoomname.Text = mySqldr.Item("Roomname")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' Taxtype is stored starting at 1 while combo indexes start at 0, hence the minus
                ' one.
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                ' These three labels take the stored totals here, but further down they are
                ' overwritten by balances summed live from the reserve, insurance and deposit
                ' tables.
                LbRemainreserve.Text = Format(mySqldr.Item("Totalreserve"), "##,##0.00")
                LbRemaindeposit.Text = Format(mySqldr.Item("Totaldepositmoney"), "##,##0.00")
                LbRemaininsure.Text = Format(mySqldr.Item("Totalinsure"), "##,##0.00")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader must be closed before the adapter below runs another command on the
                ' same connection.
                mySqldr.Close()
                'Load Content in Detail
                mysql = "Select * From  Calccarddetail Where Docno=@Docno "
                mysql = mysql & " And Payitem=@Payitem "
                ' Stored lines are matched by document number and pay item and ordered by item
                ' number, then account code, which follows the numbering used when the lines were
                ' generated.
                mysql = mysql & " Order by Items,Acccode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", mydocno)
                ' TxtYear and ComboMonth were just reset from the stored Payitem, so this rebuilds
                ' the same period key as the header search.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                Dim myds As New DataSet
                myAdapter.Fill(myds, "Calccarddetail")
                GridControl.DataSource = myds.Tables("Calccarddetail")
            Else
                ' With no open header, the reader is closed and an empty detail table is bound, so
                ' the grid shows the right columns while the user decides.
                mySqldr.Close()
                'Load Detail Blank
                mysql = "Select * From Calccarddetail Where Docno='XXXXBLANKXXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                End Select
                Dim myds As New DataSet
                myAdapter.Fill(myds, "Calccarddetail")
                GridControl.DataSource = myds.Tables("Calccarddetail")
                ' CalcMoney runs over the empty grid before the user is asked whether to create
                ' the calculation.
                CalcMoney()
                ' Answering No leaves the empty grid bound and exits. Because this is inside the
                ' Try, the Finally block still closes the reader and connection and sets mChkLoop.
                If MessageBox.Show("Pay item: " & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "  " & mWarningMsg7, _
                                   "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.No Then
                    mySqldr.Close()
                    Exit Sub
                End If
            End If
            mySqldr.Close()
            'get Reserve Money
            Dim myrecvreserve, mypayreserve, mybeginreserve As Decimal
            myrecvreserve = 0
            mypayreserve = 0
            mybeginreserve = 0
            mysql = "Select Sum(Recvreserve) AS Recvreserves,Sum(Payreserve) As Payreserves "
            mysql = mysql & " From Reservemoney  "
            mysql = mysql & " Where  Arcarddoc=@Arcarddoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An aggregate query without GROUP BY returns one row even when no records match, with
            ' NULL sums. HasRows is therefore normally true, and the IsDBNull checks keep such
            ' sums at 0.
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvreserves")) = False Then
                    myrecvreserve = mySqldr.Item("Recvreserves")
                End If
                If IsDBNull(mySqldr.Item("Payreserves")) = False Then
                    mypayreserve = mySqldr.Item("Payreserves")
                End If
                mybeginreserve = myrecvreserve - mypayreserve
            End If
            mySqldr.Close()
            'get Insuremoney
            Dim myrecvinsure, mypayinsure, mybeginisure As Decimal
            myrecvinsure = 0
            mypayinsure = 0
            mybeginisure = 0
            mysql = "Select Sum(Recvinsure) AS Recvinsures,Sum(Payinsure) As Payinsures "
            mysql = mysql & " From Insuremoney  "
            mysql = mysql & " Where  Arcarddoc=@Arcarddoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvinsures")) = False Then
                    myrecvinsure = mySqldr.Item("Recvinsures")
                End If
                If IsDBNull(mySqldr.Item("Payinsures")) = False Then
                    mypayinsure = mySqldr.Item("Payinsures")
                End If
                mybeginisure = myrecvinsure - mypayinsure
            End If
            mySqldr.Close()
            'get Deposit money
            Dim myrecvdeposit, mypaydeposit, mybegindeposit As Decimal
            myrecvdeposit = 0
            mypaydeposit = 0
            mybegindeposit = 0
            mysql = "Select Sum(Recvdeposit) AS Recvdeposits,Sum(Paydeposit) As Paydeposits "
            mysql = mysql & " From Depositmoney  "
            mysql = mysql & " Where  Arcarddoc=@Arcarddoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvdeposits")) = False Then
                    myrecvdeposit = mySqldr.Item("Recvdeposits")
                End If
                If IsDBNull(mySqldr.Item("Paydeposits")) = False Then
                    mypaydeposit = mySqldr.Item("Paydeposits")
                End If
                mybegindeposit = myrecvdeposit - mypaydeposit
            End If
            mySqldr.Close()
            ' The format "##,##0.00" shows thousands separators and two decimals, so 3500 becomes
            ' "3,500.00". These values replace those loaded from a stored header in edit mode.
            LbRemainreserve.Text = Format(mybeginreserve, "##,##0.00")
            LbRemaininsure.Text = Format(mybeginisure, "##,##0.00")
            LbRemaindeposit.Text = Format(mybegindeposit, "##,##0.00")
            ' Only a new calculation, where no open header was found, gets detail lines generated.
            ' In edit mode the stored lines stay bound.
            If myresult = True Then
                'สร้าง Grid
                mysql = "Select * From Calccarddetail Where Docno='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                End Select
                Dim myds As New DataSet
                myAdapter.Fill(myds, "Calccarddetail")
                'หาไฟล์
                mysql = "Select * From Arcardhead Where Cardstatus='N' "
                mysql = mysql & " And Arcarddoc=@Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                Dim myds2 As New DataSet
                myAdapter.Fill(myds2, "Arcardhead")
                Dim myroomcode, myarcarddoc, mytaxtype, mypaydate, mycheckendday, mybeginpayitem As String
                Dim mybegindaycontract, myenddaycontract, mycurrentdate, mybillingdate, mybeginelectricdate As Date
                Dim mywaterfixrate, myelectricfixrate As Decimal
                Dim myyearpay, i, mylastday As Integer
                Dim myduedate, mycardstatus As String
                Dim myrowcontent As Boolean
                Dim mypayday, mytaxrate As String
                For i = 0 To myds2.Tables("Arcardhead").Rows.Count - 1
                    ' Renttype decides whether rent is billed every month ("1") or only in the
                    ' month checked in the rent block below.
                    mypaydate = myds2.Tables("Arcardhead").Rows(i).Item("Renttype") 'ประเภทชำระรายเดือนหรือรายไตรมาส
                    myroomcode = myds2.Tables("Arcardhead").Rows(i).Item("Roomcode")
                    myarcarddoc = myds2.Tables("Arcardhead").Rows(i).Item("Arcarddoc")
                    mytaxtype = myds2.Tables("Arcardhead").Rows(i).Item("Taxtype")
                    mytaxrate = myds2.Tables("Arcardhead").Rows(i).Item("Taxrate")
                    mycardstatus = myds2.Tables("Arcardhead").Rows(i).Item("Cardstatus")
                    mywaterfixrate = myds2.Tables("Arcardhead").Rows(i).Item("Waterfixrate")
                    myelectricfixrate = myds2.Tables("Arcardhead").Rows(i).Item("Electricfixrate")
                    ' The year text is converted to Integer here and used to build the first day
                    ' of the selected month.
                    myyearpay = TxtYear.Text
                    mycheckendday = myds2.Tables("Arcardhead").Rows(i).Item("Checkendday")
                    mypayday = myds2.Tables("Arcardhead").Rows(i).Item("Payday")
                    mybeginpayitem = myds2.Tables("Arcardhead").Rows(i).Item("Beginpayitem")
                    ' Built from the year (characters 1-4) and month (characters 6-7) of
                    ' Beginpayitem. The billing date must reach this date before any lines are
                    ' produced for the card.
                    mybeginelectricdate = Format("dd/MM/yyyy", "01/" & CInt(Mid(mybeginpayitem, 6, 2)) & "/" & Mid(mybeginpayitem, 1, 4))
                    mybegindaycontract = myds2.Tables("Arcardhead").Rows(i).Item("Begindaycontract")
                    myenddaycontract = myds2.Tables("Arcardhead").Rows(i).Item("Enddaycontract")
                    'เช็ควันที่ครบกำหนด
                    mycurrentdate = DateAdd(DateInterval.Month, 0, CDate(Format("dd/MM/yyyy", "01/" & CInt(ComboMonth.Text) & "/" & myyearpay)))
                    ' The billing day is Payday within the selected month, capped at the month's
                    ' last day. mycurrentdate serves as the month's first day, so adding Payday -
                    ' 1 days lands on the pay day. In a 30-day month, Payday 31 gives day 30
                    ' (since 30 <= 31), and Payday 5 gives day 5.
                    mylastday = DateTime.DaysInMonth(mycurrentdate.Year, mycurrentdate.Month)
                    If mylastday <= myds2.Tables("Arcardhead").Rows(i).Item("Payday") Then
                        mybillingdate = DateAdd(DateInterval.Day, mylastday - 1, mycurrentdate)
                    Else
                        mybillingdate = DateAdd(DateInterval.Day, myds2.Tables("Arcardhead").Rows(i).Item("Payday") - 1, mycurrentdate)
                    End If
                    ' myrowcontent decides whether lines are built for this card row (True), or
                    ' whether an existing open calculation for the period is cancelled instead
                    ' (False).
                    myrowcontent = False
                    ' With Checkendday "Y", the card is skipped when the billing date is on or
                    ' after both the contract start and the contract end. Otherwise the billing
                    ' date must still be on or after the begin pay item date.
                    If mycheckendday = "Y" Then 'ถ้ามีสัญญา
                        If mybegindaycontract <= mybillingdate And mybillingdate >= myenddaycontract Then
                            myrowcontent = False
                        Else
                            myrowcontent = True
                            If mybeginelectricdate <= mybillingdate Then
                                myrowcontent = True
                            Else
                                myrowcontent = False
                            End If
                        End If
                    Else     'ถ้าไม่มีสัญญา
                        ' Without the contract check, only the begin pay item date limits billing.
                        myrowcontent = True
                        If mybeginelectricdate <= mybillingdate Then
                            myrowcontent = True
                        Else
                            myrowcontent = False
                        End If
                    End If
                    ' Any Arcarddetail row for this period already marked paid ('Y') turns off
                    ' line generation for the card, whatever the date checks decided.
                    mysql = "Select * From Arcarddetail "
                    mysql = mysql & " Where Payitem=@Payitem "
                    mysql = mysql & " And Arcarddoc=@Arcarddoc "
                    mysql = mysql & " And Paystatus='Y' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                        .Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myrowcontent = False
                    End If
                    mySqldr.Close()
                    Dim dr As DataRow
                    Dim myitems As Integer
                    Dim myacccode, myaccdes As String
                    Dim mymoneytrade, mymoneytax, myamount, mymeterbegin, mymeterend, myquan, mymoneywater, myunitrate As Decimal
                    ' Counters and amounts restart for each card row. myitems numbers the lines
                    ' consecutively across the rent, water, electric, room and other charges, for
                    ' example rent 1, water 2, electric 3, then room charges from 4.
                    If myrowcontent = True Then   'ถ้าเข้าเงื่อนไข
                        ' The bill date field is set by each qualifying card row, so when several
                        ' rows qualify the last one processed is shown.
                        TxtDateline.DateTime = mybillingdate.Date 'วันที่หน้์บิล
                        myitems = 0
                        mymoneytax = 0
                        mymoneytrade = 0
                        myamount = 0
                        ' The code and description for the rent line come from the first Acccode
                        ' row with Acctype '1' and Paytype '11'. Without such a row, no rent line
                        ' is produced at all.
                        mysql = "Select * From Acccode  "
                        mysql = mysql & " Where  Acctype='1' "
                        mysql = mysql & " And Paytype ='11' "  'หยอดเงินค่าเช่า
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mysql
                            .Connection = myConn
                            .Parameters.Clear()
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            myacccode = mySqldr.Item("Acccode")
                            myaccdes = mySqldr.Item("Accdes")
                            mySqldr.Close()
                            'หาจำนวนเงิน
                            Dim myrentpay As Boolean
                            myrentpay = True
                            ' Renttype "1" bills rent every month. Otherwise rent is due only when
                            ' the selected month equals the month of Beginpayitem and the year
                            ' text is not earlier than its year.
                            If mypaydate = "1" Then  'ชำระรายเดือน
                                myrentpay = True
                            Else
                                If Mid(ComboMonth.Text, 1, 2) = CInt(Mid(mybeginpayitem, 6, 2)) And TxtYear.Text >= Mid(mybeginpayitem, 1, 4) Then
                                    myrentpay = True
                                Else
                                    myrentpay = False
                                End If
                            End If
                            If myrentpay = True Then
                                ' A rent amount of zero or less adds no rent line, even in a month
                                ' when rent is due.
                                If myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney") > 0 Then
                                    myitems = myitems + 1
                                    If myds2.Tables("Arcardhead").Rows(i).Item("Renttaxcalc") = "Y" Then
                                        ' CalcTax is given the rent with the card's tax type and
                                        ' rate. Taxtype "1" treats the rent as tax-inclusive (net
                                        ' = rent - tax, total = rent). "2" adds tax on top (net =
                                        ' rent, total = rent + tax). Any other type gives net 0
                                        ' and total = rent. For example, rent 1,000 with a
                                        ' returned tax of 70 gives 930/1,000 under "1" and
                                        ' 1,000/1,070 under "2".
                                        mymoneytax = CalcTax(myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney"), mytaxtype, mytaxrate)
                                        If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "1" Then
                                            mymoneytrade = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney") - mymoneytax
                                            myamount = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                        Else
                                            If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "2" Then
                                                mymoneytrade = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                                myamount = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney") + mymoneytax
                                            Else
                                                mymoneytrade = 0
                                                myamount = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                            End If
                                        End If
                                    Else ' ไม่คำนวณภาษี
                                        ' When Renttaxcalc is not "Y", tax and net are 0 and the
                                        ' total is the plain rent. The same three-way tax rule is
                                        ' reused for the water, electric and room charges below.
                                        mymoneytax = 0
                                        mymoneytrade = 0
                                        myamount = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                    End If
                                    ' Rent is one unit at the rent price with no discount, so
                                    ' Price, Sumprice and Priceamount all carry the rent amount.
                                    dr = myds.Tables("Calccarddetail").NewRow()
                                    dr.Item("Items") = myitems
                                    dr.Item("Acccode") = myacccode
                                    dr.Item("Accdes") = myaccdes
                                    dr.Item("Acctype") = "1"
                                    dr.Item("Paytype") = "11"
                                    dr.Item("Taxcalc") = myds2.Tables("Arcardhead").Rows(i).Item("Renttaxcalc")
                                    dr.Item("Meterbeginno") = 0
                                    dr.Item("Meterendno") = 0
                                    dr.Item("Usecount") = ""
                                    dr.Item("Quan") = 1
                                    dr.Item("Price") = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                    dr.Item("Sumprice") = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                    dr.Item("Reduceitempercent") = 0
                                    dr.Item("Reduceitemmoney") = 0
                                    dr.Item("Priceamount") = myds2.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                                    dr.Item("Moneytrade") = mymoneytrade
                                    dr.Item("Moneytax") = mymoneytax
                                    dr.Item("Amount") = myamount
                                    myds.Tables("Calccarddetail").Rows.Add(dr)
                                End If
                            Else
                                ' In a month when rent is not due, a zero-amount rent line is
                                ' still added. myitems is not advanced for it, so it carries the
                                ' current counter value, which is 0 at this point.
                                dr = myds.Tables("Calccarddetail").NewRow()
                                dr.Item("Items") = myitems
                                dr.Item("Acccode") = myacccode
                                dr.Item("Accdes") = myaccdes
                                dr.Item("Acctype") = "1"
                                dr.Item("Paytype") = "11"
                                dr.Item("Taxcalc") = myds2.Tables("Arcardhead").Rows(i).Item("Renttaxcalc")
                                dr.Item("Meterbeginno") = 0
                                dr.Item("Meterendno") = 0
                                dr.Item("Usecount") = ""
                                dr.Item("Quan") = 1
                                dr.Item("Price") = 0
                                dr.Item("Sumprice") = 0
                                dr.Item("Reduceitempercent") = 0
                                dr.Item("Reduceitemmoney") = 0
                                dr.Item("Priceamount") = 0
                                dr.Item("Moneytrade") = 0
                                dr.Item("Moneytax") = 0
                                dr.Item("Amount") = 0
                                myds.Tables("Calccarddetail").Rows.Add(dr)
                            End If
                        End If
                        ' Closes the reader in the case where no rent account row was found,
                        ' because the branch above closes it only after a match.
                        mySqldr.Close()
                        '------------------------------------------------------------------
                        '--------- ค่าน้ำประปา--------------------------
                        '------------------------------------------------------------------
                        mysql = "Select * From Acccode  "
                        ' Water uses the Acccode row with Paytype '12'. Without that account row,
                        ' no water line is added.
                        mysql = mysql & " Where  Acctype='1' "
                        mysql = mysql & " And Paytype ='12' "  'หยอดเงินค่าน้ำ
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mysql
                            .Connection = myConn
                            .Parameters.Clear()
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            myacccode = mySqldr.Item("Acccode")
                            myaccdes = mySqldr.Item("Accdes")
                            mySqldr.Close()
                            'หาจำนวนเงินค่าน้ำ
                            mysql = "Select * From Arcardwater  "
                            mysql = mysql & " Where  Payitem=@Payitem "
                            mysql = mysql & " And Roomcode =@Roomcode "
                            mysql = mysql & " And Arcarddoc =@Arcarddoc "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                                .Parameters.AddWithValue("@Roomcode", myroomcode)
                                .Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                mymeterbegin = mySqldr.Item("Waterbeginno")
                                mymeterend = mySqldr.Item("Waterendno")
                                myquan = mySqldr.Item("Waterunit")
                                myunitrate = mySqldr.Item("Waterrate")
                                mymoneywater = mySqldr.Item("Watermoney")
                                mySqldr.Close()

                                myitems = myitems + 1
                                ' Water is taxed according to its own Watertaxcalc flag, but with
                                ' the same card tax type and rate as rent.
                                If myds2.Tables("Arcardhead").Rows(i).Item("Watertaxcalc") = "Y" Then ' คำนวณภาษี
                                    mymoneytax = CalcTax(mymoneywater, mytaxtype, mytaxrate)
                                    If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "1" Then
                                        mymoneytrade = mymoneywater - mymoneytax
                                        myamount = mymoneywater
                                    Else
                                        If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "2" Then
                                            mymoneytrade = mymoneywater
                                            myamount = mymoneywater + mymoneytax
                                        Else
                                            mymoneytrade = 0
                                            myamount = mymoneywater
                                        End If
                                    End If
                                Else ' ไม่คำนวณภาษี
                                    mymoneytax = 0
                                    mymoneytrade = 0
                                    myamount = mymoneywater
                                End If
                                ' The water line keeps the meter numbers. Quan holds the units,
                                ' Price the rate, and Sumprice and Priceamount the stored water
                                ' money, so the amount is not recomputed from rate times units.
                                dr = myds.Tables("Calccarddetail").NewRow()
                                dr.Item("Items") = myitems
                                dr.Item("Acccode") = myacccode
                                dr.Item("Accdes") = myaccdes
                                dr.Item("Acctype") = "1"
                                dr.Item("Paytype") = "12"
                                dr.Item("Taxcalc") = myds2.Tables("Arcardhead").Rows(i).Item("Watertaxcalc")
                                dr.Item("Meterbeginno") = mymeterbegin
                                dr.Item("Meterendno") = mymeterend
                                dr.Item("Usecount") = ""
                                dr.Item("Quan") = myquan
                                dr.Item("Price") = myunitrate
                                dr.Item("Sumprice") = mymoneywater
                                dr.Item("Reduceitempercent") = 0
                                dr.Item("Reduceitemmoney") = 0
                                dr.Item("Priceamount") = mymoneywater
                                dr.Item("Moneytrade") = mymoneytrade
                                dr.Item("Moneytax") = mymoneytax
                                dr.Item("Amount") = myamount
                                myds.Tables("Calccarddetail").Rows.Add(dr)
                            End If
                            ' Closes the reader when no reading row matched. The close that
                            ' follows covers the case where no water account row was found.
                            mySqldr.Close()
                        End If
                        mySqldr.Close()
                        '------------------------------------------------------------------
                        '--------- ค่าไฟฟ้า--------------------------
                        '------------------------------------------------------------------
                        mysql = "Select * From Acccode  "
                        mysql = mysql & " Where  Acctype='1' "
                        ' Electric follows the water pattern, with Paytype '13' and the
                        ' Arcardelectric readings.
                        mysql = mysql & " And Paytype ='13' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mysql
                            .Connection = myConn
                            .Parameters.Clear()
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            myacccode = mySqldr.Item("Acccode")
                            myaccdes = mySqldr.Item("Accdes")
                            mySqldr.Close()
                            'หาจำนวนเงิน
                            mysql = "Select * From Arcardelectric  "
                            mysql = mysql & " Where  Payitem=@Payitem "
                            mysql = mysql & " And Roomcode =@Roomcode "
                            mysql = mysql & " And Arcarddoc =@Arcarddoc "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                                .Parameters.AddWithValue("@Roomcode", myroomcode)
                                .Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                mymeterbegin = mySqldr.Item("Electricbeginno")
                                mymeterend = mySqldr.Item("Electricendno")
                                myquan = mySqldr.Item("Electricunit")
                                myunitrate = mySqldr.Item("Electricrate")
                                ' The electric money is carried in mymoneywater, the same variable
                                ' the water block used.
                                mymoneywater = mySqldr.Item("Electricmoney")
                                mySqldr.Close()
                                myitems = myitems + 1
                                ' The Electrictaxcalc flag decides taxing, with the same three-way
                                ' rule on the card's tax type.
                                If myds2.Tables("Arcardhead").Rows(i).Item("Electrictaxcalc") = "Y" Then ' ถ้าคำนวณภาษี
                                    mymoneytax = CalcTax(mymoneywater, mytaxtype, mytaxrate)
                                    If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "1" Then
                                        mymoneytrade = mymoneywater - mymoneytax
                                        myamount = mymoneywater
                                    Else
                                        If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "2" Then
                                            mymoneytrade = mymoneywater
                                            myamount = mymoneywater + mymoneytax
                                        Else
                                            mymoneytrade = 0
                                            myamount = mymoneywater
                                        End If
                                    End If

                                Else ' ถ้าไม่คำนวณภาษี
                                    mymoneytax = 0
                                    mymoneytrade = 0
                                    myamount = mymoneywater
                                End If
                                dr = myds.Tables("Calccarddetail").NewRow()
                                dr.Item("Items") = myitems
                                dr.Item("Acccode") = myacccode
                                dr.Item("Accdes") = myaccdes
                                dr.Item("Acctype") = "1"
                                dr.Item("Paytype") = "13"
                                dr.Item("Taxcalc") = myds2.Tables("Arcardhead").Rows(i).Item("Electrictaxcalc")
                                dr.Item("Meterbeginno") = mymeterbegin
                                dr.Item("Meterendno") = mymeterend
                                dr.Item("Usecount") = ""
                                dr.Item("Quan") = myquan
                                dr.Item("Price") = myunitrate
                                dr.Item("Sumprice") = mymoneywater
                                dr.Item("Reduceitempercent") = 0
                                dr.Item("Reduceitemmoney") = 0
                                dr.Item("Priceamount") = mymoneywater
                                dr.Item("Moneytrade") = mymoneytrade
                                dr.Item("Moneytax") = mymoneytax
                                dr.Item("Amount") = myamount
                                myds.Tables("Calccarddetail").Rows.Add(dr)
                            End If
                            mySqldr.Close()
                        End If
                        mySqldr.Close()
                        'Get Item in Arcardroommoney
                        mysql = "Select * From Arcardroommoney Where  Arcarddoc=@Arcarddoc  Order by Items,Arcarddoc "
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                            Case 1
                                myAdapter = New SqlDataAdapter
                                myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                        End Select
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                        Dim myds3 As New DataSet
                        myAdapter.Fill(myds3, "Arcardroommoney")
                        Dim j As Integer

                        For j = 0 To myds3.Tables("Arcardroommoney").Rows.Count - 1
                            myitems = myitems + 1
                            ' Each room charge's own Taxcalc flag decides whether it is taxed, but
                            ' the tax type and rate still come from the card head. Tax is computed
                            ' on the row's Sumprice.
                            If myds3.Tables("Arcardroommoney").Rows(j).Item("Taxcalc") = "Y" Then
                                mymoneytax = CalcTax(myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice"), mytaxtype, mytaxrate)
                                If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "1" Then
                                    mymoneytrade = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice") - mymoneytax
                                    myamount = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice")
                                Else

                                    If myds2.Tables("Arcardhead").Rows(i).Item("Taxtype") = "2" Then
                                        mymoneytrade = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice")
                                        myamount = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice") + mymoneytax
                                    Else
                                        mymoneytrade = 0
                                        myamount = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice")
                                    End If
                                End If
                            Else
                                mymoneytax = 0
                                mymoneytrade = 0
                                myamount = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice")
                            End If
                            ' Usecount, Quan, Price and Sumprice are copied from the room charge.
                            ' Meter numbers and discounts are set to zero.
                            dr = myds.Tables("Calccarddetail").NewRow()
                            dr.Item("Items") = myitems
                            dr.Item("Acccode") = myds3.Tables("Arcardroommoney").Rows(j).Item("Acccode")
                            dr.Item("Accdes") = myds3.Tables("Arcardroommoney").Rows(j).Item("Accdes")
                            dr.Item("Acctype") = myds3.Tables("Arcardroommoney").Rows(j).Item("Acctype")
                            dr.Item("Paytype") = myds3.Tables("Arcardroommoney").Rows(j).Item("Paytype")
                            dr.Item("Taxcalc") = myds3.Tables("Arcardroommoney").Rows(j).Item("Taxcalc")
                            dr.Item("Meterbeginno") = 0
                            dr.Item("Meterendno") = 0
                            dr.Item("Usecount") = myds3.Tables("Arcardroommoney").Rows(j).Item("Usecount")
                            dr.Item("Quan") = myds3.Tables("Arcardroommoney").Rows(j).Item("Quan")
                            dr.Item("Price") = myds3.Tables("Arcardroommoney").Rows(j).Item("Price")
                            dr.Item("Sumprice") = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice")
                            dr.Item("Reduceitempercent") = 0
                            dr.Item("Reduceitemmoney") = 0
                            dr.Item("Priceamount") = myds3.Tables("Arcardroommoney").Rows(j).Item("Sumprice")
                            dr.Item("Moneytrade") = mymoneytrade
                            dr.Item("Moneytax") = mymoneytax
                            dr.Item("Amount") = myamount
                            myds.Tables("Calccarddetail").Rows.Add(dr)
                        Next
                        'Get other pay
                        mysql = "Select * From View_otherpay Where  Arcarddoc=@Arcarddoc "
                        mysql = mysql & " And Payitem=@Payitem "
                        mysql = mysql & " Order by Items,Acccode "
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDbCommand(mysql, myConn)
                            Case 1
                                myAdapter = New SqlDataAdapter
                                myAdapter.SelectCommand = New SqlCommand(mysql, myConn)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mysql, myConn)
                        End Select
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                        Dim myds4 As New DataSet
                        myAdapter.Fill(myds4, "View_otherpay")
                        Dim d As Integer
                        For d = 0 To myds4.Tables("View_otherpay").Rows.Count - 1
                            myitems = myitems + 1
                            dr = myds.Tables("Calccarddetail").NewRow()
                            dr.Item("Items") = myitems
                            dr.Item("Acccode") = myds4.Tables("View_otherpay").Rows(d).Item("Acccode")
                            ' The description gets the source document number appended, so
                            ' description "Fee" with Docno "D01" becomes "Fee  (D01)".
                            dr.Item("Accdes") = myds4.Tables("View_otherpay").Rows(d).Item("Accdes") & "  (" & myds4.Tables("View_otherpay").Rows(d).Item("Docno") & ")"
                            dr.Item("Acctype") = myds4.Tables("View_otherpay").Rows(d).Item("Acctype")
                            dr.Item("Paytype") = myds4.Tables("View_otherpay").Rows(d).Item("Paytype")
                            dr.Item("Taxcalc") = myds4.Tables("View_otherpay").Rows(d).Item("Taxcalc")
                            dr.Item("Meterbeginno") = 0
                            dr.Item("Meterendno") = 0
                            dr.Item("Usecount") = myds4.Tables("View_otherpay").Rows(d).Item("Usecount")
                            dr.Item("Quan") = myds4.Tables("View_otherpay").Rows(d).Item("Quan")
                            dr.Item("Price") = myds4.Tables("View_otherpay").Rows(d).Item("Price")
                            dr.Item("Sumprice") = myds4.Tables("View_otherpay").Rows(d).Item("Sumprice")
                            dr.Item("Reduceitempercent") = myds4.Tables("View_otherpay").Rows(d).Item("Reduceitempercent")
                            dr.Item("Reduceitemmoney") = myds4.Tables("View_otherpay").Rows(d).Item("Reduceitemmoney")
                            ' Priceamount takes the source Sumprice directly, not the value after
                            ' the copied discount.
                            dr.Item("Priceamount") = myds4.Tables("View_otherpay").Rows(d).Item("Sumprice")
                            dr.Item("Moneytrade") = myds4.Tables("View_otherpay").Rows(d).Item("Moneytrade")
                            dr.Item("Moneytax") = myds4.Tables("View_otherpay").Rows(d).Item("Moneytax")
                            dr.Item("Amount") = myds4.Tables("View_otherpay").Rows(d).Item("Amount")
                            myds.Tables("Calccarddetail").Rows.Add(dr)
                        Next
                    Else
                        'เช็ค Invoice ในบิล
                        Dim myresultmatch As Boolean
                        ' Reached when no lines are built for this card row. The code first checks
                        ' whether the period already has an invoice.
                        myresultmatch = False
                        mysql = "Select * From Arcarddetail "
                        mysql = mysql & " Where Payitem=@Payitem "
                        mysql = mysql & " And Arcarddoc=@Arcarddoc "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mysql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                            .Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        ' Only the first matching Arcarddetail row is examined. A non-null,
                        ' non-empty Paydoc counts as an invoice and leaves everything untouched.
                        If mySqldr.HasRows = True Then
                            If IsDBNull(mySqldr.Item("Paydoc")) = False Then
                                If mySqldr.Item("Paydoc") <> "" Then
                                    myresultmatch = True
                                End If
                            End If
                        End If
                        mySqldr.Close()
                        ' With no invoice, an open calculation for this period, room and card is
                        ' withdrawn. Its header becomes 'C', and the Arcarddetail rows linked to
                        ' it through Calccarddoc are deleted. Only the first matching header is
                        ' handled.
                        If myresultmatch = False Then
                            'แสดงว่าไม่มี Invoice อยู่ ให้ค้นหาใน Calc
                            mysql = "Select * From Calccardhead "
                            mysql = mysql & " Where Payitem=@Payitem "
                            mysql = mysql & " And Roomcode=@Roomcode "
                            mysql = mysql & " And Arcarddoc=@Arcarddoc "
                            mysql = mysql & " And Calccardstatus='N' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mysql
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                                .Parameters.AddWithValue("@Roomcode", myroomcode)
                                .Parameters.AddWithValue("@Arcarddoc", myarcarddoc)
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                'ยกเลิกใบเก่า
                                myduedate = mySqldr.Item("Docno")
                                mySqldr.Close()
                                'ยกเลิกบิลเก่า
                                mysql = "Update Calccardhead Set Calccardstatus='C' "
                                mysql = mysql & " Where Docno=@Docno "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mysql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@Docno", myduedate)
                                    .ExecuteNonQuery()
                                End With
                                'ลบใบเก่า
                                mysql = "Delete From Arcarddetail "
                                mysql = mysql & " Where Calccarddoc=@Calccarddoc "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mysql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@Calccarddoc", myduedate)
                                    .ExecuteNonQuery()
                                End With
                            End If
                            ' Closes the reader when no open header matched.
                            mySqldr.Close()
                        End If
                    End If
                Next
                Me.Cursor = Cursors.Default
                ' The generated table is bound only after every card row has been processed, so
                ' the grid sees all lines at once.
                GridControl.DataSource = myds.Tables("Calccarddetail")
            End If
            ' CalcMoney runs in both edit and new mode, once the grid holds its final lines.
            CalcMoney()
            myConn.Close()
        Catch ex As Exception
            ' Any exception, such as a non-numeric year or a DBNull value assigned to a typed
            ' field or a text box, is shown as mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally runs after success, after an error and after a No answer to the prompt. It
            ' closes the reader and connection and sets mChkLoop to True in each case.
            If mySqldr IsNot Nothing Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
            mChkLoop = True
        End Try
    End Sub
End Class
