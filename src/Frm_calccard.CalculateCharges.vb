Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the charge documents for the period chosen in ComboMonth and TxtYear. Each open card
    ''' in Arcardhead is checked for whether it is due. A due card gets a Calccardhead row, its
    ''' Calccarddetail lines (rent, water, electricity, fixed room money, other pay) and a matching
    ''' Arcarddetail entry. A card that is not due has any open calculation for the period
    ''' cancelled. Everything runs in one transaction on the shared myConn, myCmd, mySqldr and myTr,
    ''' so a failure for any card rolls back the whole period.
    ''' </summary>
    Private Sub CalcData()
        Dim myOledr As OleDb.OleDbDataReader
        Dim myOletr As OleDb.OleDbTransaction
        Dim mySqlReader As SqlClient.SqlDataReader
        Dim mySqltr As SqlClient.SqlTransaction
        Dim myMydr As MySql.Data.MySqlClient.MySqlDataReader
        Dim myMytr As MySql.Data.MySqlClient.MySqlTransaction

        Dim myDatasetDetail As DataSet
        Dim myDatasetCopy As DataSet
        Dim strSql As String

        ' v1 and v2 hold the month index and the year across ClearText at the end, so the chosen
        ' period can be put back on the form.
        Dim v1 As Integer
        Dim v2 As String
        Dim r As Integer
        Dim ArcardDoc As String
        Dim Datebeginday As Date
        Dim EndOK As Boolean
        ' PayID is true when the card is billed for this period. HasPaydoc is true when a payment
        ' document is already recorded against the period.
        Dim PayID As Boolean
        Dim HasPaydoc As Boolean

        Dim Datepayitem As Date
        Dim Datebeginpayitem As Date

        Dim MonthDays As Integer
        Dim CalcTaxs As Decimal

        Dim Renttype As String
        Dim Taxtype As String
        Dim TaxRate As String
        Dim RoomCode As String
        Dim CardStatus As String

        Dim WaterFixRate As Decimal
        Dim ElectricFixrate As Decimal

        Dim SumTotalTrade As Decimal

        Dim Rentyear As Integer

        Dim Checkenddays As String
        Dim Payday As String
        Dim Paydatedue As String
        Dim BeginDayContract As Date
        Dim EndDayContract As Date

        Dim myDocrunid As Integer
        Dim ItemRun As Integer
        Dim TotalTrade As Decimal

        Dim ItemDetail As Integer
        Dim Accdes As String
        Dim Acccode As String

        Dim ReserveTaxMoneytrade As Decimal
        Dim Amount As Decimal
        Dim Moneytax As Decimal

        Dim TotalPayitem As Decimal
        Dim Paydocno As String

        Dim TotalReserve As Decimal
        Dim SumReservemoney As Decimal
        Dim SumPayReserve As Decimal

        Dim TotalInsurre As Decimal
        Dim SumInsuremoney As Decimal
        Dim SumPayInsure As Decimal

        Dim TotalDepositmoney As Decimal
        Dim SumDepositmoney As Decimal
        Dim SumPayDeposit As Decimal

        Dim ReserveIncludeTax As Decimal

        Dim Totals As Decimal

        Dim PriceBeginno As Decimal
        Dim PriceEndno As Decimal
        Dim BeginUnit As Decimal
        Dim PriceRate As Decimal
        Dim SumPriceMoneyWaterunit As Decimal

        Dim ElectricBeginno As Decimal
        Dim ElectricEndno As Decimal
        Dim ElectricUnit As Decimal
        Dim ElectricRate As Decimal
        Dim SumPriceMoneyEnergy As Decimal

        Dim Girocheck As Boolean
        Dim AccCodeWater As String
        Dim AccCodeEnergy As String
        Dim AccDesWater As String
        Dim AccDesEnergy As String
        Dim i As Integer
        Dim j As Integer


        ' When mCanadd is "N" the method returns before any prompt or database work.
        Select Case mCanadd
            Case "N"
                Exit Sub
        End Select

        ' The first two characters of the month text are the month digits used in every Payitem
        ' key, so an empty value means no month has been chosen.
        If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TxtYear.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The user must confirm before anything is read or written.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' A database type other than 0, 1 or 2 keeps the myConn and myCmd objects left from
        ' earlier use.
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
        strSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below sets Transaction to myTr. All deletes, number allocations and
            ' inserts for the period therefore commit together at the end, or are rolled back
            ' together in the Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Payitem keys take the form year-month, built from TxtYear and the first two
            ' characters of the month text. For example, "2566" and "03 ..." give "2566-03".
            strSql = "Select * From Calccardhead "
            strSql &= " Where Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr

                mySqldr = .ExecuteReader()
            End With

            ' An existing head for the period means it was calculated before. Answering No leaves
            ' at a point where only reads have run, and Finally closes the connection. Answering
            ' Yes goes on and recalculates the period.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If MessageBox.Show("Pay item: " & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "  " & mWarningMsg3, "Message",
                         MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.No Then
                    mySqldr.Close()
                    Exit Sub
                Else
                    mySqldr.Close()
                End If
            End If
            mySqldr.Close()


            ' Only cards with Cardstatus 'N' are processed, in room order and then card order.
            ' They are loaded into a DataSet rather than read with a reader, which leaves mySqldr
            ' and myCmd free for the many queries run for each card inside the loop.
            strSql = "Select * From Arcardhead Where Cardstatus='N' "
            strSql &= " Order by Roomcode,Arcarddoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn, myTr)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn, myTr)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn, myTr)
            End Select

            myDatasetDetail = New DataSet

            myAdapter.Fill(myDatasetDetail, "Arcardhead")

            ' The progress bar advances one step per card.
            ProgressBar.Minimum = 0
            ProgressBar.Maximum = myDatasetDetail.Tables("Arcardhead").Rows.Count
            ProgressBar.Value = 0

            For r = 0 To myDatasetDetail.Tables("Arcardhead").Rows.Count - 1
                Renttype = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Renttype")
                RoomCode = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Roomcode")
                ArcardDoc = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Arcarddoc")
                Taxtype = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype")
                TaxRate = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxrate")
                CardStatus = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Cardstatus")
                WaterFixRate = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Waterfixrate")
                ElectricFixrate = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Electricfixrate")

                ' Rentyear is used only to build Datepayitem. The Payitem strings below use
                ' TxtYear.Text as typed. A year that is not numeric fails here and goes to the
                ' Catch, which rolls back.
                Rentyear = TxtYear.Text

                ' With myLanguage "TH", a year typed below 2500 has 543 added. For example, 2023
                ' becomes 2566, while 2566 is kept as it is.
                If myLanguage = "TH" Then
                    If Rentyear < 2500 Then
                        Rentyear = Rentyear + 543
                    End If
                End If

                Checkenddays = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Checkendday")
                Payday = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Payday")
                ' Beginpayitem is read with the year in characters 1-4 and the month in characters
                ' 6-7. For example, "2566-03" gives 1 March 2566 as Datebeginpayitem, the first
                ' month from which the card is billed.
                Paydatedue = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Beginpayitem")
                Datebeginpayitem = Date.ParseExact("01" & "/" & CInt(Mid(Paydatedue, 6, 2)) & "/" & Mid(Paydatedue, 1, 4), "dd/M/yyyy", System.Globalization.CultureInfo.CurrentCulture)
                BeginDayContract = CDate(myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Begindaycontract"))
                EndDayContract = CDate(myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Enddaycontract"))

                ' Datepayitem is the first day of the selected month in Rentyear, parsed with the
                ' current culture.
                Datepayitem = DateAdd(DateInterval.Month, 0, Date.ParseExact("01" & "/" & CInt(Mid(ComboMonth.Text, 1, 2)) & "/" & Rentyear, "dd/M/yyyy", System.Globalization.CultureInfo.CurrentCulture))
                ' Datebeginday is the card's pay day in that month, capped at the month's last
                ' day. Payday 31 in a 30-day month gives day 30, and Payday 5 gives day 5. This
                ' date is written as Dateline on both the head and the Arcarddetail entry.
                MonthDays = DateTime.DaysInMonth(Datepayitem.Year, Datepayitem.Month)
                If MonthDays <= myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Payday") Then
                    Datebeginday = DateAdd(DateInterval.Day, MonthDays - 1, Datepayitem)
                Else
                    Datebeginday = DateAdd(DateInterval.Day, myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Payday") - 1, Datepayitem)
                End If

                ' With Checkenddays "Y", a due date on or after the contract end, and not before
                ' the contract start, stops billing. In every other case the card is billed only
                ' when its Beginpayitem month starts on or before the due date.
                PayID = False
                If Checkenddays = "Y" Then
                    If BeginDayContract <= Datebeginday And Datebeginday >= EndDayContract Then
                        PayID = False
                    Else
                        PayID = True
                        If Datebeginpayitem <= Datebeginday Then
                            PayID = True
                        Else
                            PayID = False
                        End If
                    End If
                Else
                    PayID = True
                    If Datebeginpayitem <= Datebeginday Then
                        PayID = True
                    Else
                        PayID = False
                    End If
                End If

                ' A period already marked paid (Paystatus 'Y') in Arcarddetail is never
                ' recalculated, whatever the dates say.
                strSql = "Select * From Arcarddetail "
                strSql &= " Where Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                strSql &= " And Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                strSql &= " And Paystatus='Y' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr

                    mySqldr = .ExecuteReader()
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    PayID = False
                End If
                mySqldr.Close()

                '----------- Begin Calcular section -----------
                EndOK = False
                TotalTrade = 0
                ' Paydocno starts empty for each card. It is then set either from an open head or
                ' from a newly allocated number.
                Paydocno = ""
                If PayID = True Then
                    ' An open head ('N') for this period, room and card is reused. Its number is
                    ' kept, while its head, its detail lines and the Arcarddetail rows pointing at
                    ' it are deleted, so the card is rebuilt from scratch under the same document
                    ' number. Only the first matching head is taken.
                    strSql = "Select * From Calccardhead "
                    strSql &= " Where Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                    strSql &= " And Roomcode='" & RoomCode.Replace("'", "''") & "' "
                    strSql &= " And Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                    strSql &= " And Calccardstatus='N' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        Paydocno = mySqldr.Item("Docno")
                        mySqldr.Close()

                        'Delete Calcsreend
                        strSql = "Delete From Calccardhead "
                        strSql &= " Where Docno='" & Paydocno & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With

                        strSql = "Delete From Calccarddetail "
                        strSql &= " Where Docno='" & Paydocno & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With

                        ' Deleting by Calccarddoc removes the Arcarddetail entry made by the
                        ' earlier run, so it does not remain beside the entry inserted at the end
                        ' of this card.
                        strSql = "Delete From Arcarddetail "
                        strSql &= " Where Calccarddoc='" & Paydocno & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With

                    Else
                        ' With no open head, a new number is allocated: the Calccarddocref prefix
                        ' plus RunDigit of the counter + 1. The counter is written back at once
                        ' inside the transaction. For example, a counter of 41 gives a number
                        ' built from 42, Docno is updated to 42, and the next new card in the loop
                        ' gets 43.
                        mySqldr.Close()
                        'Create Calccard Head
                        strSql = "Select * From Docno "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            mySqldr = .ExecuteReader()
                        End With

                        mySqldr.Read()
                        ' Only the first Docno row is used. If the table has no row, Paydocno
                        ' stays empty and the lines below are written with an empty document
                        ' number.
                        If mySqldr.HasRows = True Then
                            Paydocno = Trim(CStr(mySqldr.Item("Calccarddocref"))) & RunDigit(mySqldr.Item("Calccarddocrun") + 1)
                            myDocrunid = mySqldr.Item("Calccarddocrun")
                            myDocrunid = myDocrunid + 1
                            mySqldr.Close()

                            strSql = "Update Docno Set Calccarddocrun=" & myDocrunid & " "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With
                        End If
                        mySqldr.Close()
                    End If
                    mySqldr.Close()

                    'Begin Tranfer Arcarddetail to Calcard 
                    ItemDetail = 0
                    CalcTaxs = 0
                    Moneytax = 0
                    Amount = 0

                    'Begin LoadAcccode and update to Calcard section-----------------------
                    strSql = "Select * From Acccode  "
                    strSql &= " Where  Acctype='1' "
                    strSql &= " And Paytype ='11' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        Acccode = mySqldr.Item("Acccode")
                        Accdes = mySqldr.Item("Accdes")

                        mySqldr.Close()
                        ' Girocheck decides whether rent is charged this period. Renttype "1"
                        ' charges every period. Any other rent type charges only when the selected
                        ' month equals the Beginpayitem month and the year is on or after its
                        ' year; for example, Beginpayitem "2566-03" charges in 2566-03 but not in
                        ' 2566-04.
                        Girocheck = True

                        If Renttype = "1" Then
                            Girocheck = True
                        Else
                            ' The two-character month text is compared with an integer, so "03"
                            ' matches 3. The year comparison is between strings, which orders
                            ' four-digit years correctly.
                            If Mid(ComboMonth.Text, 1, 2) = CInt(Mid(Paydatedue, 6, 2)) And TxtYear.Text >= Mid(Paydatedue, 1, 4) Then
                                Girocheck = True
                            Else
                                Girocheck = False
                            End If

                        End If

                        If Girocheck = True Then
                            ' A rent of zero or less adds no line and leaves ItemDetail unchanged.
                            If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney") > 0 Then
                                ItemDetail = ItemDetail + 1

                                ' With rent tax on, CalcTaxs holds the result of CalcTax for the
                                ' card's tax type and rate. Type "1" keeps the rent as Amount and
                                ' puts rent less tax into Moneytax. Type "2" puts the rent into
                                ' Moneytax and adds the tax to Amount. For example, with CalcTaxs
                                ' of 7, rent 107 under type "1" gives 100 and 107, and rent 100
                                ' under type "2" gives 100 and 107.
                                If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Renttaxcalc") = "Y" Then
                                    CalcTaxs = CalcTax(CDec(myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney")), Taxtype, CDec(TaxRate))
                                    If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "1" Then
                                        Moneytax = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney") - CalcTaxs
                                        Amount = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney")
                                    ElseIf myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "2" Then
                                        Moneytax = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney")
                                        Amount = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney") + CalcTaxs
                                    Else
                                        Moneytax = 0
                                        Amount = myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney")
                                    End If
                                Else
                                    CalcTaxs = 0
                                    Moneytax = 0
                                    Amount = CDec(myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney"))
                                End If

                                ' The variable Moneytax is written to the Moneytrade column and
                                ' CalcTaxs to the Moneytax column. Quan is 1, and Price, Sumprice
                                ' and Priceamount all carry the rent.
                                strSql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                                strSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                                strSql &= " Values ('" & Paydocno & "',"
                                strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                                strSql &= "" & ItemDetail & ","
                                strSql &= "'" & Acccode.Replace("'", "''") & "',"
                                strSql &= "'" & Accdes.Replace("'", "''") & "',"
                                strSql &= "'1',"
                                strSql &= "'11',"
                                strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Renttaxcalc") & "',"
                                strSql &= "0.0,"
                                strSql &= "0.0,"
                                strSql &= "'',"
                                strSql &= "1.0,"
                                strSql &= "" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney") & ","
                                strSql &= "" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney") & ","
                                strSql &= "0.0,"
                                strSql &= "0.0,"
                                strSql &= "" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Rentmoney") & ","
                                strSql &= "" & Moneytax & ","
                                strSql &= "" & CalcTaxs & ","
                                strSql &= "" & Amount & ")"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = strSql
                                    .Connection = myConn
                                    .Transaction = myTr

                                    .ExecuteNonQuery()
                                End With
                            End If

                        Else
                            ' When rent is not due this period, a rent line with every money field
                            ' at zero is still written. Its Items value is ItemDetail as it
                            ' stands, which is 0 here because nothing has been numbered yet.
                            strSql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                            strSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                            strSql &= " Values ('" & Paydocno & "',"
                            strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                            strSql &= "" & ItemDetail & ","
                            strSql &= "'" & Acccode.Replace("'", "''") & "',"
                            strSql &= "'" & Accdes.Replace("'", "''") & "',"
                            strSql &= "'1',"
                            strSql &= "'11',"
                            strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Renttaxcalc") & "',"
                            strSql &= "0.0,"
                            strSql &= "0.0,"
                            strSql &= "'',"
                            strSql &= "1.0,"
                            strSql &= "" & 0 & ","
                            strSql &= "" & 0 & ","
                            strSql &= "0.0,"
                            strSql &= "0.0,"
                            strSql &= "" & 0 & ","
                            strSql &= "" & 0 & ","
                            strSql &= "" & 0 & ","
                            strSql &= "" & 0 & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With

                        End If
                    End If

                    mySqldr.Close()

                    ' The water line needs both an account with Paytype '12' and an Arcardwater
                    ' reading for this period, room and card. If either is missing, no water line
                    ' is written.
                    strSql = "Select * From Acccode  "
                    strSql &= " Where  Acctype='1' "
                    strSql &= " And Paytype ='12' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        AccCodeWater = mySqldr.Item("Acccode")
                        AccDesWater = mySqldr.Item("Accdes")

                        mySqldr.Close()

                        'load water meterRead
                        strSql = "Select * From Arcardwater  "
                        strSql &= " Where  Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                        strSql &= " And Roomcode ='" & RoomCode.Replace("'", "''") & "' "
                        strSql &= " And Arcarddoc ='" & ArcardDoc.Replace("'", "''") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            mySqldr = .ExecuteReader()
                        End With

                        mySqldr.Read()
                        ' Units, rate and money are taken from the reading as stored. Watermoney
                        ' is not recomputed from units times rate here.
                        If mySqldr.HasRows = True Then
                            PriceBeginno = mySqldr.Item("Waterbeginno")
                            PriceEndno = mySqldr.Item("Waterendno")
                            BeginUnit = mySqldr.Item("Waterunit")
                            PriceRate = mySqldr.Item("Waterrate")
                            SumPriceMoneyWaterunit = mySqldr.Item("Watermoney")
                            mySqldr.Close()

                            'Begin update calccarddetail Water meter
                            ItemDetail = ItemDetail + 1

                            ' The tax split is the same as for rent, but uses Watertaxcalc and the
                            ' water money.
                            If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Watertaxcalc") = "Y" Then
                                CalcTaxs = CalcTax(SumPriceMoneyWaterunit, Taxtype, CDec(TaxRate))
                                If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "1" Then
                                    Moneytax = SumPriceMoneyWaterunit - CalcTaxs
                                    Amount = SumPriceMoneyWaterunit
                                Else
                                    If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "2" Then
                                        Moneytax = SumPriceMoneyWaterunit
                                        Amount = SumPriceMoneyWaterunit + CalcTaxs
                                    Else
                                        Moneytax = 0
                                        Amount = SumPriceMoneyWaterunit
                                    End If
                                End If
                            Else
                                CalcTaxs = 0
                                Moneytax = 0
                                Amount = SumPriceMoneyWaterunit
                            End If

                            ' The meter readings go into Meterbeginno and Meterendno, Waterunit
                            ' into Quan and Waterrate into Price. The stored money fills Sumprice
                            ' and Priceamount.
                            strSql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                            strSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                            strSql &= " Values ('" & Paydocno & "',"
                            strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                            strSql &= "" & ItemDetail & ","
                            strSql &= "'" & AccCodeWater.Replace("'", "''") & "',"
                            strSql &= "'" & AccDesWater.Replace("'", "''") & "',"
                            strSql &= "'1',"
                            strSql &= "'12',"
                            strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Watertaxcalc") & "',"
                            strSql &= "" & PriceBeginno & ","
                            strSql &= "" & PriceEndno & ","
                            strSql &= "'',"
                            strSql &= "" & BeginUnit & ","
                            strSql &= "" & PriceRate & ","
                            strSql &= "" & SumPriceMoneyWaterunit & ","
                            strSql &= "0.0,"
                            strSql &= "0.0,"
                            strSql &= "" & SumPriceMoneyWaterunit & ","
                            strSql &= "" & Moneytax & ","
                            strSql &= "" & CalcTaxs & ","
                            strSql &= "" & Amount & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With
                        End If

                        mySqldr.Close()
                    End If


                    mySqldr.Close()

                    ' Electricity follows the water pattern, using Paytype '13', Arcardelectric
                    ' and Electrictaxcalc. A missing account or reading writes no electricity
                    ' line.
                    strSql = "Select * From Acccode  "
                    strSql &= " Where  Acctype='1' "
                    strSql &= " And Paytype ='13' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        AccCodeEnergy = mySqldr.Item("Acccode")
                        AccDesEnergy = mySqldr.Item("Accdes")

                        mySqldr.Close()

                        'Begin calc Electric
                        strSql = "Select * From Arcardelectric  "
                        strSql &= " Where  Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                        strSql &= " And Roomcode ='" & RoomCode.Replace("'", "''") & "' "
                        strSql &= " And Arcarddoc ='" & ArcardDoc.Replace("'", "''") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            mySqldr = .ExecuteReader()
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            ElectricBeginno = mySqldr.Item("Electricbeginno")
                            ElectricEndno = mySqldr.Item("Electricendno")
                            ElectricUnit = mySqldr.Item("Electricunit")
                            ElectricRate = mySqldr.Item("Electricrate")
                            SumPriceMoneyEnergy = mySqldr.Item("Electricmoney")
                            mySqldr.Close()

                            'Begin Update calccarddetail Energy 
                            ItemDetail = ItemDetail + 1

                            If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Electrictaxcalc") = "Y" Then
                                CalcTaxs = CalcTax(SumPriceMoneyEnergy, Taxtype, CDec(TaxRate))
                                If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "1" Then
                                    Moneytax = SumPriceMoneyEnergy - CalcTaxs
                                    Amount = SumPriceMoneyEnergy
                                Else
                                    If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "2" Then
                                        Moneytax = SumPriceMoneyEnergy
                                        Amount = SumPriceMoneyEnergy + CalcTaxs
                                    Else
                                        Moneytax = 0
                                        Amount = SumPriceMoneyEnergy
                                    End If
                                End If
                            Else
                                CalcTaxs = 0
                                Moneytax = 0
                                Amount = SumPriceMoneyEnergy
                            End If

                            strSql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                            strSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                            strSql &= " Values ('" & Paydocno & "',"
                            strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                            strSql &= "" & ItemDetail & ","
                            strSql &= "'" & AccCodeEnergy.Replace("'", "''") & "',"
                            strSql &= "'" & AccDesEnergy.Replace("'", "''") & "',"
                            strSql &= "'1',"
                            strSql &= "'13',"
                            strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Electrictaxcalc") & "',"
                            strSql &= "" & ElectricBeginno & ","
                            strSql &= "" & ElectricEndno & ","
                            strSql &= "'',"
                            strSql &= "" & ElectricUnit & ","
                            strSql &= "" & ElectricRate & ","
                            strSql &= "" & SumPriceMoneyEnergy & ","
                            strSql &= "0.0,"
                            strSql &= "0.0,"
                            strSql &= "" & SumPriceMoneyEnergy & ","
                            strSql &= "" & Moneytax & ","
                            strSql &= "" & CalcTaxs & ","
                            strSql &= "" & Amount & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With
                        End If

                        mySqldr.Close()
                    End If
                    mySqldr.Close()

                    'Begin load arcardroommoney boardinghouse
                    strSql = "Select * From Arcardroommoney Where  Arcarddoc='" & ArcardDoc.Replace("'", "''") & "'  Order by Items,Arcarddoc "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn, myTr)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn, myTr)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn, myTr)
                    End Select

                    myDatasetCopy = New DataSet
                    myAdapter.Fill(myDatasetCopy, "Arcardroommoney")

                    ' Every room-money row gets its own line number, including rows whose Sumprice
                    ' is 0.
                    For i = 0 To myDatasetCopy.Tables("Arcardroommoney").Rows.Count - 1
                        ItemDetail = ItemDetail + 1
                        ' Tax for each room-money row follows that row's Taxcalc flag but uses the
                        ' card's Taxtype and TaxRate.
                        If myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Taxcalc") = "Y" Then
                            CalcTaxs = CalcTax(CDec(myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice")), Taxtype, CDec(TaxRate))
                            If myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "1" Then
                                Moneytax = myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice") - CalcTaxs
                                Amount = myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice")
                            ElseIf myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Taxtype") = "2" Then
                                Moneytax = myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice")
                                Amount = myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice") + CalcTaxs
                            Else
                                Moneytax = 0
                                Amount = myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice")
                            End If
                        Else
                            CalcTaxs = 0
                            Moneytax = 0
                            Amount = myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice")
                        End If

                        ' Account, account type, pay type, Usecount, Quan and Price come from the
                        ' room-money row. The meter fields are 0, and Sumprice also fills
                        ' Priceamount.
                        strSql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                        strSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                        strSql &= " Values ('" & Paydocno & "',"
                        strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                        strSql &= "" & ItemDetail & ","
                        strSql &= "'" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Acccode").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Accdes").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Acctype").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Paytype").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Taxcalc").ToString().Replace("'", "''") & "',"
                        strSql &= "" & 0.0 & ","
                        strSql &= "" & 0.0 & ","
                        strSql &= "'" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Usecount").ToString().Replace("'", "''") & "',"
                        strSql &= "" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Quan") & ","
                        strSql &= "" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Price") & ","
                        strSql &= "" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice") & ","
                        strSql &= "0.0,"
                        strSql &= "0.0,"
                        strSql &= "" & myDatasetCopy.Tables("Arcardroommoney").Rows(i).Item("Sumprice") & ","
                        strSql &= "" & Moneytax & ","
                        strSql &= "" & CalcTaxs & ","
                        strSql &= "" & Amount & ")"


                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With

                    Next i

                    ' View_otherpay rows for this card and period are copied line by line with
                    ' their own discount, trade, tax and amount figures, which are not
                    ' recalculated. The source Docno is appended to the description in parentheses
                    ' after the account text.
                    strSql = "Select * From View_otherpay Where  Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                    strSql &= " And Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                    strSql &= " Order by Items,Acccode "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn, myTr)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn, myTr)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn, myTr)
                    End Select

                    myDatasetCopy = New DataSet
                    myAdapter.Fill(myDatasetCopy, "View_otherpay")

                    ' Each other-pay row becomes one line, and its number continues from the last
                    ' room-money line.
                    For j = 0 To myDatasetCopy.Tables("View_otherpay").Rows.Count - 1
                        ItemDetail = ItemDetail + 1
                        strSql = "Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                        strSql &= " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                        strSql &= " Values ('" & Paydocno & "',"
                        strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                        strSql &= "" & ItemDetail & ","
                        strSql &= "'" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Acccode").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Accdes").ToString().Replace("'", "''") & " (" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Docno") & ")',"
                        strSql &= "'" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Acctype").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Paytype").ToString().Replace("'", "''") & "',"
                        strSql &= "'" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Taxcalc").ToString().Replace("'", "''") & "',"
                        strSql &= "0.0,"
                        strSql &= "0.0,"
                        strSql &= "'" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Usecount").ToString().Replace("'", "''") & "',"
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Quan") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Price") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Sumprice") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Reduceitempercent") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Reduceitemmoney") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Priceamount") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Moneytrade") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Moneytax") & ","
                        strSql &= "" & myDatasetCopy.Tables("View_otherpay").Rows(j).Item("Amount") & ")"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With
                    Next j

                    ' These totals are reset for each card, so a card whose sum query finds
                    ' nothing does not inherit the previous card's figures.
                    SumTotalTrade = 0
                    ReserveTaxMoneytrade = 0
                    ReserveIncludeTax = 0
                    ' The document totals are summed back from the Calccarddetail lines just
                    ' written. SumTotalTrade receives the Moneytrade sum, ReserveTaxMoneytrade the
                    ' Moneytax sum and ReserveIncludeTax the Amount sum. A Sum over no rows
                    ' returns NULL, so the IsDBNull checks leave each total at 0.
                    strSql = "Select Sum(Moneytrade) AS Moneytrades,Sum(Moneytax) As Moneytaxs, Sum(Amount) As Amounts From Calccarddetail  "
                    strSql &= " Where  Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                    strSql &= " And Docno ='" & Paydocno & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Moneytrades")) Then
                            SumTotalTrade = CDec(mySqldr.Item("Moneytrades"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Moneytaxs")) Then
                            ReserveTaxMoneytrade = CDec(mySqldr.Item("Moneytaxs"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Amounts")) Then
                            ReserveIncludeTax = CDec(mySqldr.Item("Amounts"))
                        End If
                    End If
                    mySqldr.Close()

                    'Begin Reserve Money
                    SumReservemoney = 0
                    SumPayReserve = 0
                    TotalReserve = 0
                    strSql = "Select Sum(Recvreserve) AS Recvreserves,Sum(Payreserve) As Payreserves "
                    strSql &= " From Reservemoney  "
                    strSql &= " Where  Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvreserves")) Then
                            SumReservemoney = CDec(mySqldr.Item("Recvreserves"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Payreserves")) Then
                            SumPayReserve = CDec(mySqldr.Item("Payreserves"))
                        End If
                        TotalReserve = SumReservemoney - SumPayReserve

                    End If
                    mySqldr.Close()

                    'Begin Insure money
                    SumInsuremoney = 0
                    SumPayInsure = 0
                    TotalInsurre = 0
                    strSql = "Select Sum(Recvinsure) AS Recvinsures,Sum(Payinsure) As Payinsures "
                    strSql &= " From Insuremoney  "
                    strSql &= " Where  Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvinsures")) Then
                            SumInsuremoney = CDec(mySqldr.Item("Recvinsures"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Payinsures")) Then
                            SumPayInsure = CDec(mySqldr.Item("Payinsures"))
                        End If
                        TotalInsurre = SumInsuremoney - SumPayInsure

                    End If
                    mySqldr.Close()

                    'Begin Deposit money
                    SumDepositmoney = 0
                    SumPayDeposit = 0

                    TotalDepositmoney = 0
                    strSql = "Select Sum(Recvdeposit) AS Recvdeposits,Sum(Paydeposit) As Paydeposits "
                    strSql &= " From Depositmoney  "
                    strSql &= " Where  Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvdeposits")) Then
                            SumDepositmoney = CDec(mySqldr.Item("Recvdeposits"))
                        End If
                        If Not IsDBNull(mySqldr.Item("Paydeposits")) Then
                            SumPayDeposit = CDec(mySqldr.Item("Paydeposits"))
                        End If

                        TotalDepositmoney = SumDepositmoney - SumPayDeposit

                    End If
                    mySqldr.Close()

                    ' The total due is the Amount sum alone. The reserve, insure and deposit
                    ' balances are stored on the head but not subtracted, and both discount fields
                    ' are written as 0.
                    Totals = 0
                    TotalPayitem = ReserveIncludeTax
                    Totals = ReserveIncludeTax

                    ' The head carries the card's name and address fields, the run date and time
                    ' from CheckDate and Timenow, and the due date as Dateline. Its status 'N' is
                    ' what a later run searches for when it rebuilds or cancels this document.
                    strSql = "Insert Into Calccardhead (Docno, Payitem, Roomcode, Roomname, Arcarddoc, Days, Times, "
                    strSql &= " Dateline, Doctitle, Docname, Docaddr1, Docaddr2, Doctel, Docfax, Docemail, Docidcard, Docbranchcode, "
                    strSql &= " Taxtype, Taxrate, Totaltrade, Totaltax, Totalamount, Totaldepositmoney, Totalreserve, Totalinsure, Totalreducepercent, "
                    strSql &= " Totalreducemoney, Totalall, Usercode, Username, Comments, Calccardstatus) "
                    strSql &= " Values ('" & Paydocno & "',"
                    strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                    strSql &= "'" & RoomCode.Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Roomname").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & ArcardDoc.Replace("'", "''") & "',"
                    strSql &= "'" & CheckDate(Date.Now) & "',"
                    strSql &= "'" & Timenow() & "',"
                    strSql &= "'" & CheckDate(Datebeginday) & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Doctitle").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docname").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docaddr1").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docaddr2").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Doctel").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docfax").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docemail").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docidcard").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Docbranchcode").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & Taxtype & "',"
                    strSql &= "" & TaxRate & ","
                    strSql &= "" & SumTotalTrade & ","
                    strSql &= "" & ReserveTaxMoneytrade & ","
                    strSql &= "" & TotalPayitem & ","
                    strSql &= "" & TotalDepositmoney & ","
                    strSql &= "" & TotalReserve & ","
                    strSql &= "" & TotalInsurre & ","
                    strSql &= "" & 0 & ","
                    strSql &= "" & 0 & ","
                    strSql &= "" & Totals & ","
                    strSql &= "'" & myUserCode.Replace("'", "''") & "',"
                    strSql &= "'" & myUserName.Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Comments").ToString().Replace("'", "''") & "',"
                    strSql &= "'" & "N" & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With

                    'Begin update Calcdoc to Arcarddetail
                    ItemRun = 0
                    strSql = "Select Max(Items) AS Itemss From Arcarddetail  "
                    strSql &= " Where  Arcarddoc ='" & ArcardDoc.Replace("'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Itemss")) Then
                            ItemRun = CInt(mySqldr.Item("Itemss"))
                        End If
                    End If
                    mySqldr.Close()

                    ' The Arcarddetail entry links this period to the document through
                    ' Calccarddoc. Paydoc is empty, nothing is recorded as paid, Paystatus is 'N',
                    ' and Totalamount, Totalall and Totalremain all take TotalPayitem.
                    strSql = "Insert Into Arcarddetail (Roomcode,Arcarddoc,Items,Payitem,Dateline,Calccarddoc,Paydoc, "
                    strSql &= " Totaltrade,Totaltax,Totalamount,Totaldepositmoney,Totalreserve,Totalinsure,Totalreducepercent, "
                    strSql &= " Totalreducemoney,Totalall,Totalpaymoney,Totalremain,Paystatus) "
                    strSql &= " Values ('" & RoomCode.Replace("'", "''") & "',"
                    strSql &= "'" & myDatasetDetail.Tables("Arcardhead").Rows(r).Item("Arcarddoc").ToString().Replace("'", "''") & "',"
                    strSql &= "" & ItemRun + 1 & ","
                    strSql &= "'" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "',"
                    strSql &= "'" & CheckDate(Datebeginday) & "',"
                    strSql &= "'" & Paydocno & "',"
                    strSql &= "'" & "" & "',"
                    strSql &= "" & SumTotalTrade & ","
                    strSql &= "" & ReserveTaxMoneytrade & ","
                    strSql &= "" & TotalPayitem & ","
                    strSql &= "" & TotalDepositmoney & ","
                    strSql &= "" & TotalReserve & ","
                    strSql &= "" & TotalInsurre & ","
                    strSql &= "" & 0 & ","
                    strSql &= "" & 0 & ","
                    strSql &= "" & TotalPayitem & ","
                    strSql &= "" & 0 & ","
                    strSql &= "" & TotalPayitem & ","
                    strSql &= "'" & "N" & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With

                Else

                    'chk Arcarddetail paydoc
                    HasPaydoc = False
                    strSql = "Select * From Arcarddetail "
                    strSql &= " Where Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                    strSql &= " And Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader()
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Paydoc")) Then
                            If mySqldr.Item("Paydoc") <> "" Then
                                HasPaydoc = True
                            End If
                        End If
                    End If
                    mySqldr.Close()

                    ' The open head is not deleted but set to status 'C', and its Arcarddetail
                    ' entries are removed. Its Calccarddetail lines stay in place.
                    If HasPaydoc = False Then
                        strSql = "Select * From Calccardhead "
                        strSql &= " Where Payitem='" & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2) & "' "
                        strSql &= " And Roomcode='" & RoomCode.Replace("'", "''") & "' "
                        strSql &= " And Arcarddoc='" & ArcardDoc.Replace("'", "''") & "' "
                        strSql &= " And Calccardstatus='N' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr

                            mySqldr = .ExecuteReader()
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            Paydocno = mySqldr.Item("Docno")
                            mySqldr.Close()

                            strSql = "Update Calccardhead Set Calccardstatus='C' "
                            strSql &= " Where Docno='" & Paydocno & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With

                            strSql = "Delete From Arcarddetail "
                            strSql &= " Where Calccarddoc='" & Paydocno & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With

                        End If
                        mySqldr.Close()
                    End If

                End If

                ProgressBar.Value = ProgressBar.Value + 1
            Next r

            Me.Cursor = Cursors.Default
            ProgressBar.Value = ProgressBar.Maximum

            ' The log entry, with action "A" and the period key, goes through the same
            ' transaction, so it is committed or rolled back together with the charges.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
            End Select

            ' Commit is reached only after every card has been processed. Any exception before
            ' this point sends control to the Catch.
            myTr.Commit()

            MessageBox.Show(mProcessMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.None)

            ProgressBar.Value = 0
            ' The form is cleared, but the chosen period is restored afterwards. The month index
            ' is taken as the month number less one; for example, "05 ..." selects index 4. This
            ' holds only while the combo lists the months in order starting at index 0.
            v1 = CInt(Mid(Me.ComboMonth.Text, 1, 2)) - 1
            v2 = Me.TxtYear.Text
            Call ClearText()
            Me.ComboMonth.SelectedIndex = v1
            Me.TxtYear.Text = v2

            myConn.Close()

        Catch myException As Exception
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback sits in its own Try, so a rollback that fails, for example because the
            ' transaction can no longer be used, does not replace the message already shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Finally runs on every exit, including the early Exit Sub after the recalculation
            ' prompt, so the cursor is reset and the connection is closed each time.
            Me.Cursor = Cursors.Default
            myConn.Close()
        End Try

    End Sub

End Class
