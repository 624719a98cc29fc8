Imports Stimulsoft.Report

''' <summary>
''' Jobs 44-54: the report screens. Rows go into MariaDB as the screens that write them would, the
''' filters are set as a user sets them, Print is pressed, and the data and variables that the
''' report received are checked against those rows.
''' </summary>
Public Class ReportTests
    ''' <summary>Presses the screen's Print button; the report that it showed (its window closed), or Nothing.</summary>
    Private Shared Function PrintReport(ByVal mForm As Form) As StiReport
        ' LastShown is cleared before pressing so that a print which shows nothing returns
        ' Nothing, and not a report left over from an earlier press or test.
        StiReport.LastShown = Nothing
        Press(mForm, "ToolStripPrint")
        Dim rpt As StiReport = StiReport.LastShown
        ' The shown window is closed so that no report window stays open into the next press or
        ' the next test. The report object is still returned for checking.
        If rpt IsNot Nothing Then rpt.Window.Close()
        Return rpt
    End Function

    ''' <summary>The report's first table.</summary>
    Private Shared Function Rows(ByVal rpt As StiReport) As DataRow()
        ' Only the first table of the first data source is read. Rows keep the order the report
        ' received them in, which the ordered assertions below depend on.
        Return rpt.Data(0).Tables(0).Rows.Cast(Of DataRow)().ToArray()
    End Function

    ''' <summary>The values of one column of the report's first table, as text.</summary>
    Private Shared Function Column(ByVal rpt As StiReport, ByVal mName As String) As String()
        ' Convert.ToString turns a DBNull cell into an empty string, so a missing value and a
        ' blank one both read as "". Decimals keep the scale the query gave them, so 3600 with two
        ' places reads "3600.00".
        Return Rows(rpt).Select(Function(r) Convert.ToString(r(mName))).ToArray()
    End Function

    ''' <summary>The sum of one money column of the report's first table.</summary>
    Private Shared Function Total(ByVal rpt As StiReport, ByVal mName As String) As Decimal
        ' CDec throws on a DBNull cell, so this is used only on columns that every row of the
        ' report fills.
        Return Rows(rpt).Sum(Function(r) CDec(r(mName)))
    End Function

    ''' <summary>Receipts as Frm_billing (Refdoctype 1) and Frm_billingother (2) save them, with their lines.</summary>
    Private Shared Sub AddReceipts()
        ' Of the five heads, only RE01 and RE02 are uncancelled type-1 receipts in March. RE03 is
        ' cancelled ('C'), RE04 is type 2, and RE05 falls in April. The type-1 March total is
        ' therefore 3600 + 4000 = 7600.
        Query("Insert Into Billinghead (Docno, Days, Refdoctype, Roomcode, Arcarddoc, Payitem, Doccode, Docname, Taxtype, Totalall, Billingstatus) Values " &
              "('RE01', '2024-03-05', '1', 'R101', 'CT01', '2024-03', 'AR01', 'Ann', '1', 3600, 'N'), " &
              "('RE02', '2024-03-20', '1', 'R102', 'CT02', '2024-03', 'AR02', 'Bob', '1', 4000, 'N'), " &
              "('RE03', '2024-03-10', '1', 'R103', 'CT03', '2024-03', 'AR03', 'Cid', '1', 4500, 'C'), " &
              "('RE04', '2024-03-12', '2', 'R101', 'CT01', '', 'AR01', 'Ann', '1', 300, 'N'), " &
              "('RE05', '2024-04-01', '1', 'R101', 'CT01', '2024-04', 'AR01', 'Ann', '1', 3600, 'N')")
        ' RE02 gets no lines. The March detail of uncancelled type-1 receipts is therefore only
        ' RE01's two lines, 3000 + 600 = 3600, while RE04 alone gives the other-receipt detail of
        ' 300.
        Query("Insert Into Billingdetail (Docno, Items, Acccode, Accdes, Paytype, Amount) Values " &
              "('RE01', 1, '4001', 'Rent', '11', 3000), ('RE01', 2, '4002', 'Water', '12', 600), " &
              "('RE03', 1, '4001', 'Rent', '11', 4500), ('RE04', 1, '4100', 'Key card', '10', 300), " &
              "('RE05', 1, '4001', 'Rent', '11', 3600)")
    End Sub

    ''' <summary>Sets a screen's date range (TxtDays, TxtEndday) to March 2024.</summary>
    Private Shared Sub March(ByVal mForm As Object)
        ' Member reaches the date boxes by name because this helper is shared by several screen
        ' types.
        CType(Member(mForm, "TxtDays"), DevExpress.XtraEditors.DateEdit).DateTime = New Date(2024, 3, 1)
        CType(Member(mForm, "TxtEndday"), DevExpress.XtraEditors.DateEdit).DateTime = New Date(2024, 3, 31)
    End Sub

    ' ---------------------------------------------------------------- 44 contracts

    <Fact>
    Public Sub Reparcard_ContractsOfTheDateRange()
        Start()
        ' CT03 falls in April and CT04 is cancelled, so a March print should hold only CT01 and
        ' CT02, with rent 3000 + 3500 = 6500.
        Query("Insert Into Arcardhead (Arcarddoc, Contractday, Roomcode, Docname, Cardstatus, Rentmoney) Values " &
              "('CT01', '2024-03-05', 'R101', 'Ann', 'N', 3000), ('CT02', '2024-03-20', 'R102', 'Bob', 'N', 3500), " &
              "('CT03', '2024-04-02', 'R103', 'Cid', 'N', 4000), ('CT04', '2024-03-10', 'R104', 'Dan', 'C', 4500)")
        Dim f As Frm_reparcard = Open(Of Frm_reparcard)("mnuReparcard")
        f.TxtBeginday.DateTime = New Date(2024, 3, 1)
        f.TxtEndday.DateTime = New Date(2024, 3, 31)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"CT01", "CT02"}, Column(rpt, "Arcarddoc"))
        Assert.Equal(6500D, Total(rpt, "Rentmoney"))
        Assert.EndsWith("Rep_arcardbyday.mrt", rpt.ReportFile)
        ' Report variables are read through the report's indexer. Printname is expected to be
        ' Admin for the user the test runs as.
        Assert.Equal("Admin", rpt("Printname"))
    End Sub

    ''' <summary>
    ''' Both contracts are in March. Status index 0 lists both the 'N' and the 'C' contract, and
    ''' index 4 lists only the 'C' one. An April range finds nothing, so no report is shown and the
    ''' screen's not-found message is the last message.
    ''' </summary>
    <Fact>
    Public Sub Reparcard_StatusChoiceAndNothingFound()
        Start()
        Query("Insert Into Arcardhead (Arcarddoc, Contractday, Roomcode, Cardstatus) Values " &
              "('CT01', '2024-03-05', 'R101', 'N'), ('CT04', '2024-03-10', 'R104', 'C')")
        Dim f As Frm_reparcard = Open(Of Frm_reparcard)("mnuReparcard")
        f.TxtBeginday.DateTime = New Date(2024, 3, 1)
        f.TxtEndday.DateTime = New Date(2024, 3, 31)
        f.ComboCardstatus.SelectedIndex = 0
        Assert.Equal({"CT01", "CT04"}, Column(PrintReport(f), "Arcarddoc"))
        f.ComboCardstatus.SelectedIndex = 4
        Assert.Equal({"CT04"}, Column(PrintReport(f), "Arcarddoc"))
        f.TxtBeginday.DateTime = New Date(2024, 4, 1)
        f.TxtEndday.DateTime = New Date(2024, 4, 30)
        ' PrintReport returns Nothing here because no report was shown, which is how an empty
        ' result is seen.
        Assert.Null(PrintReport(f))
        Assert.Equal(Member(f, "mNotFoundMsg"), LastMessage())
    End Sub

    ''' <summary>
    ''' The permission row refuses printing but allows design for user 001. The contract is dated
    ''' today, and the test expects the design view to list it without any filter being set.
    ''' </summary>
    <Fact>
    Public Sub Reparcard_PrintRightRefusedDesignAllowed()
        Start()
        Query("Insert Into Permission (Usercode, Formname, Canopen, Canprint, Candesign) Values ('001', 'Frm_reparcard', 'Y', 'N', 'Y')")
        Query("Insert Into Arcardhead (Arcarddoc, Contractday, Roomcode, Cardstatus) Values ('CT01', @d, 'R101', 'N')", "@d", Date.Today)
        Dim f As Frm_reparcard = Open(Of Frm_reparcard)("mnuReparcard")
        Assert.False(f.ToolStripPrint.Enabled)
        StiReport.LastShown = Nothing
        ' The F5 handler is called directly because a disabled Print button cannot be pressed.
        ' Nothing may be shown, so the print right is checked on the key path as well as on the
        ' button.
        CallPrivate(f, "Frm_reparcard_KeyDown", f, New KeyEventArgs(Keys.F5))
        Assert.Null(StiReport.LastShown)
        Press(f, "ToolStripDesign")
        Assert.Equal("Design", StiReport.LastShown.ShownAs)
        Assert.Equal({"CT01"}, Column(StiReport.LastShown, "Arcarddoc"))
        StiReport.LastShown.Window.Close()
    End Sub

    ''' <summary>
    ''' Contract CT01 is signed by Ann, and CT02 by Cid. Birthdays are stored as day/month/year
    ''' text.
    ''' </summary>
    <Fact>
    Public Sub Reparcard_BirthdaysOfSignersAndOccupantsInTheMonth()
        Start()
        Query("Insert Into Arcardhead (Arcarddoc, Roomcode, Doccode, Docname, Docbirthday, Rentmoney, Cardstatus) Values " &
              "('CT01', 'R101', 'AR01', 'Ann', '15/03/1980', 3000, 'N'), ('CT02', 'R102', 'AR03', 'Cid', '20/07/1985', 3500, 'N')")
        Query("Insert Into Arcardinroom (Arcarddoc, Roomcode, Arcode) Values ('CT01', 'R101', 'AR01'), ('CT01', 'R101', 'AR02'), ('CT02', 'R102', 'AR03'), ('CT02', 'R102', 'AR04')")
        Query("Insert Into Arcode (Arcode, Arname, Arbirthday) Values ('AR01', 'Ann', '15/03/1980'), ('AR02', 'Bea', '02/03/1990'), " &
              "('AR03', 'Cid', '20/07/1985'), ('AR04', 'Dov', '09/03/2000')")
        Dim f As Frm_reparcard = Open(Of Frm_reparcard)("mnuReparcard")
        ' Month index 2 is March, as the other month choices below also show: index 0 picks the
        ' January period, and index 2 picks the March period.
        f.RadioButton8.Checked = True
        f.ComboMonth.SelectedIndex = 2
        Dim rpt As StiReport = PrintReport(f)
        ' Ann, Bea and Dov have March birthdays, whether they signed a contract or only live in
        ' the room. Cid, born in July, is left out although he signs CT02.
        Assert.Equal({"Ann", "Bea", "Dov"}, Column(rpt, "Docname"))
        Assert.Equal({"CT01", "CT01", "CT02"}, Column(rpt, "Arcarddoc"))
        ' The total of 3000 means that rent shows only on Ann's row, the row whose occupant also
        ' signed the contract. Bea and Dov carry zero, and CT02's 3500 is not counted because its
        ' signer has no March birthday.
        Assert.Equal(3000D, Total(rpt, "Rentmoney"))
        Assert.EndsWith("Rep_arcardbybirthday.mrt", rpt.ReportFile)
    End Sub

    ' ---------------------------------------------------------------- 45 outstanding

    ''' <summary>One due item of a contract, with the invoice (Calccard) that processing made for it.</summary>
    Private Shared Sub AddDueItem(ByVal mDoc As String, ByVal mRoom As String, ByVal mPayitem As String, ByVal mDateline As String,
                                  ByVal mInvoice As String, ByVal mPaystatus As String, ByVal mRent As Decimal, ByVal mWater As Decimal, ByVal mElectric As Decimal)
        ' A due item's total is the sum of its three charges; for example, 3000 + 200 + 400 gives
        ' 3600.
        Dim mAll As Decimal = mRent + mWater + mElectric
        ' A paid item ('Y') has its whole total paid and nothing remaining. Any other status
        ' leaves the whole total remaining and nothing paid.
        Query("Insert Into Arcarddetail (Arcarddoc, Roomcode, Payitem, Dateline, Calccarddoc, Paystatus, Totalall, Totalpaymoney, Totalremain) " &
              "Values (@d, @r, @p, @l, @i, @s, @a, @paid, @remain)", "@d", mDoc, "@r", mRoom, "@p", mPayitem, "@l", mDateline, "@i", mInvoice,
              "@s", mPaystatus, "@a", mAll, "@paid", If(mPaystatus = "Y", mAll, 0D), "@remain", If(mPaystatus = "Y", 0D, mAll))
        Query("Insert Into Calccardhead (Docno, Payitem, Dateline, Roomcode, Arcarddoc, Totalall, Calccardstatus) Values (@i, @p, @l, @r, @d, @a, 'N')",
              "@i", mInvoice, "@p", mPayitem, "@l", mDateline, "@r", mRoom, "@d", mDoc, "@a", mAll)
        ' Only accounts 4001, 4002 and 4003 are written, so a report column for any other account
        ' stays empty.
        Query("Insert Into Calccarddetail (Docno, Payitem, Items, Acccode, Paytype, Amount) Values (@i, @p, 1, '4001', '11', @rent), " &
              "(@i, @p, 2, '4002', '12', @water), (@i, @p, 3, '4003', '13', @electric)",
              "@i", mInvoice, "@p", mPayitem, "@rent", mRent, "@water", mWater, "@electric", mElectric)
    End Sub

    ''' <summary>
    ''' The February item is paid and the April item falls outside March. Only IV01, due in March
    ''' and unpaid, should appear.
    ''' </summary>
    <Fact>
    Public Sub Reparcardremain_DueItemsWithTheirRentWaterAndElectricity()
        Start()
        Query("Insert Into Arcardhead (Arcarddoc, Roomcode, Docname, Cardstatus) Values ('CT01', 'R101', 'Ann', 'N')")
        AddDueItem("CT01", "R101", "2024-02", "2024-02-05", "IV00", "Y", 3000, 100, 300)
        AddDueItem("CT01", "R101", "2024-03", "2024-03-05", "IV01", "N", 3000, 200, 400)
        AddDueItem("CT01", "R101", "2024-04", "2024-04-05", "IV02", "N", 3000, 250, 450)
        Dim f As Frm_reparcardremain = Open(Of Frm_reparcardremain)("mnuReparcardremain")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Dim r As DataRow = Rows(rpt).Single()
        Assert.Equal("IV01", r("Calccarddoc"))
        Assert.Equal({3000D, 200D, 400D}, {CDec(r("Roomprices")), CDec(r("Waters")), CDec(r("Electrics"))})
        ' No line uses an account beyond rent, water and electricity, so Others arrives as DBNull
        ' rather than zero.
        Assert.Equal(DBNull.Value, r("Others"))
        Assert.EndsWith("Rep_arcardpaymentbyduedate.mrt", rpt.ReportFile)
    End Sub

    ''' <summary>
    ''' Up to the end of March, CT01 owes IV01 (3400) and IV02 (3600). IV03 falls due in April.
    ''' CT02's only item is paid, so CT02 gets no row.
    ''' </summary>
    <Fact>
    Public Sub Reparcardremain_DailySummaryPerContract()
        Start()
        Query("Insert Into Arcardhead (Arcarddoc, Roomcode, Docname, Cardstatus) Values ('CT01', 'R101', 'Ann', 'N'), ('CT02', 'R102', 'Bob', 'N')")
        AddDueItem("CT01", "R101", "2024-02", "2024-02-05", "IV01", "N", 3000, 100, 300)
        AddDueItem("CT01", "R101", "2024-03", "2024-03-05", "IV02", "N", 3000, 200, 400)
        AddDueItem("CT01", "R101", "2024-04", "2024-04-05", "IV03", "N", 3000, 250, 450)
        AddDueItem("CT02", "R102", "2024-03", "2024-03-05", "IV04", "Y", 3500, 100, 100)
        Dim f As Frm_reparcardremain = Open(Of Frm_reparcardremain)("mnuReparcardremain")
        f.RadioButton06.Checked = True
        f.TxtDays.DateTime = New Date(2024, 3, 31)
        Dim rpt As StiReport = PrintReport(f)
        Dim r As DataRow = Rows(rpt).Single()
        Assert.Equal("CT01", r("Arcarddoc"))
        ' The expected values trace as follows: totals and remains are 3400 + 3600 = 7000, rent is
        ' 3000 × 2 = 6000, water is 100 + 200 = 300, electricity is 300 + 400 = 700, other is 0,
        ' and the period count is 2 due items.
        Assert.Equal({7000D, 7000D, 6000D, 300D, 700D, 0D, 2D},
                     {CDec(r("Totalalls")), CDec(r("Totalremains")), CDec(r("Roomprices")), CDec(r("Waters")), CDec(r("Electrics")), CDec(r("Others")), CDec(r("Period"))})
    End Sub

    ''' <summary>
    ''' Both unpaid items are due by the end of March, and each row carries the words for its own
    ''' total, 3000+100+300 = 3400 and 3000+200+400 = 3600, as made by the ThaiBaht helper.
    ''' </summary>
    <Fact>
    Public Sub Reparcardremain_AmountInWordsOnEveryOverdueRow()
        Start()
        Query("Insert Into Arcardhead (Arcarddoc, Roomcode, Docname, Cardstatus) Values ('CT01', 'R101', 'Ann', 'N')")
        AddDueItem("CT01", "R101", "2024-02", "2024-02-05", "IV01", "N", 3000, 100, 300)
        AddDueItem("CT01", "R101", "2024-03", "2024-03-05", "IV02", "N", 3000, 200, 400)
        Dim f As Frm_reparcardremain = Open(Of Frm_reparcardremain)("mnuReparcardremain")
        f.RadioButton08.Checked = True
        f.TxtDays.DateTime = New Date(2024, 3, 31)
        Assert.Equal({ThaiBaht(3400D), ThaiBaht(3600D)}, Column(PrintReport(f), "Thaibaht"))
    End Sub

    ' ---------------------------------------------------------------- 46 receipts

    <Fact>
    Public Sub Repbilling_RentReceiptsOfTheDateRange()
        Start()
        AddReceipts()
        Dim f As Frm_repbilling = Open(Of Frm_repbilling)("mnuRepbilling")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"RE01", "RE02"}, Column(rpt, "Docno"))
        Assert.Equal(7600D, Total(rpt, "Totalall"))
        Assert.EndsWith("Rep_billingbyday.mrt", rpt.ReportFile)
    End Sub

    ''' <summary>
    ''' After the switch to another choice the range is set again, so the second print does not rely
    ''' on the dates surviving the switch.
    ''' </summary>
    <Fact>
    Public Sub Repbilling_CancelledReceiptsAndOneRoom()
        Start()
        AddReceipts()
        Dim f As Frm_repbilling = Open(Of Frm_repbilling)("mnuRepbilling")
        f.RadioButton7.Checked = True
        March(f)
        ' The cancelled choice returns only RE03, the one 'C' receipt in March.
        Assert.Equal({"RE03"}, Column(PrintReport(f), "Docno"))
        f.RadioButton3.Checked = True
        March(f)
        f.TxtBegin.Text = "R102"
        ' With room R102 alone, only RE02 is left of the March receipts.
        Assert.Equal({"RE02"}, Column(PrintReport(f), "Docno"))
    End Sub

    ''' <summary>
    ''' CT01 and CT03 are in group G1, which has a description, while G2 has none in Groupdoc. RE03,
    ''' the G1 receipt of CT03, is cancelled and so drops out.
    ''' </summary>
    <Fact>
    Public Sub Repbilling_PeriodTotalsPerDocumentGroup()
        Start()
        AddReceipts()
        Query("Insert Into Arcardhead (Arcarddoc, Groupdoc, Roomcode) Values ('CT01', 'G1', 'R101'), ('CT02', 'G2', 'R102'), ('CT03', 'G1', 'R103')")
        Query("Insert Into Groupdoc (Groupdoc, Groupdocdes) Values ('G1', 'Block A')")
        Dim f As Frm_repbilling = Open(Of Frm_repbilling)("mnuRepbilling")
        f.RadioButton10.Checked = True
        f.TxtYear.Text = "2024"
        f.ComboMonth.SelectedIndex = 2
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"RE01", "RE02"}, Column(rpt, "Docno"))
        ' CT02's group G2 has no Groupdoc row, yet its receipt is still listed, with a blank
        ' description.
        Assert.Equal({"Block A", ""}, Column(rpt, "Groupdocdes"))
        ' The totals are compared as text, so the two decimal places the query returns are part of
        ' what is expected.
        Assert.Equal({"3600.00", "4000.00"}, Column(rpt, "Totalalls"))
    End Sub

    <Fact>
    Public Sub Repbillingdetail_LinesOfTheRentReceipts()
        Start()
        AddReceipts()
        Dim f As Frm_repbillingdetail = Open(Of Frm_repbillingdetail)("mnuRepbillingdetail")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        ' Sorting makes the check independent of the order in which the report returns the lines.
        Assert.Equal({"4001", "4002"}, Column(rpt, "Acccode").OrderBy(Function(x) x).ToArray())
        Assert.Equal(3600D, Total(rpt, "Amount"))
    End Sub

    ' ---------------------------------------------------------------- 47 other receipts

    <Fact>
    Public Sub Repbillingother_OtherReceiptsOfTheDateRange()
        Start()
        AddReceipts()
        Dim f As Frm_repbillingother = Open(Of Frm_repbillingother)("mnuRepbillingother")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        ' Of the March receipts, only RE04 has Refdoctype 2.
        Assert.Equal({"RE04"}, Column(rpt, "Docno"))
        Assert.EndsWith("Rep_billingotherbyday.mrt", rpt.ReportFile)
    End Sub

    <Fact>
    Public Sub Repbillingotherdetail_LinesOfTheOtherReceipts()
        Start()
        AddReceipts()
        Dim f As Frm_repbillingotherdetail = Open(Of Frm_repbillingotherdetail)("mnuRepbillingotherdetail")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        ' RE04's single key-card line gives both the description and the 300 total.
        Assert.Equal({"Key card"}, Column(rpt, "Accdes"))
        Assert.Equal(300D, Total(rpt, "Amount"))
    End Sub

    ' ---------------------------------------------------------------- 48 meters

    <Fact>
    Public Sub Repmeter_ElectricityOfTheYearByPeriod()
        ' The December period belongs to 2023, so a 2024 print holds January and February only.
        Start()
        Query("Insert Into Electricmeterhead (Payitem, Days) Values ('2023-12', '2023-12-25'), ('2024-01', '2024-01-25'), ('2024-02', '2024-02-25')")
        Query("Insert Into Electricmeterdetail (Payitem, Roomcode, Electricmeterunit, Electricmoney) Values " &
              "('2023-12', 'R101', 90, 450), ('2024-01', 'R101', 100, 500), ('2024-01', 'R102', 50, 250), ('2024-02', 'R101', 80, 400)")
        Dim f As Frm_repmeter = Open(Of Frm_repmeter)("mnuRepmeter")
        f.TxtYear.Text = "2024"
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"2024-01", "2024-02"}, Column(rpt, "Payitem"))
        ' January's units add up across rooms, 100 + 50 = 150, and February has 80. Money is 500 +
        ' 250 + 400 = 1150.
        Assert.Equal({"150.00", "80.00"}, Column(rpt, "Electricmeterunits"))
        Assert.Equal(1150D, Total(rpt, "Electricmoneys"))
    End Sub

    ''' <summary>
    ''' 2567 is 2024 in the Buddhist era, so the same January period is expected when the year is
    ''' typed that way.
    ''' </summary>
    <Fact>
    Public Sub Repmeter_BuddhistYearAndBuildingNames()
        Start()
        Query("Insert Into Electricmeterhead (Payitem, Days) Values ('2023-12', '2023-12-25'), ('2024-01', '2024-01-25')")
        Query("Insert Into Electricmeterdetail (Payitem, Roomcode, Electricmeterunit, Electricmoney) Values " &
              "('2023-12', 'R101', 90, 450), ('2024-01', 'R101', 100, 500), ('2024-01', 'R102', 50, 250), ('2024-01', 'R103', 10, 50)")
        ' R101's building has a description and R102's building code has no Buildcode row. R103
        ' has a blank building code.
        Query("Insert Into Roomcode (Roomcode, Buildcode) Values ('R101', 'B1'), ('R102', 'B2'), ('R103', '')")
        Query("Insert Into Buildcode (Buildcode, Builddes) Values ('B1', 'North')")
        Dim f As Frm_repmeter = Open(Of Frm_repmeter)("mnuRepmeter")
        f.TxtYear.Text = "2567"
        Assert.Equal({"2024-01"}, Column(PrintReport(f), "Payitem"))
        f.RadioButton3.Checked = True
        f.TxtYear.Text = "2024"
        f.ComboMonth.SelectedIndex = 0
        Dim rpt As StiReport = PrintReport(f)
        ' R103 is left out of the per-room list even though it has January units, while R102 stays
        ' in with a blank building name.
        Assert.Equal({"R101", "R102"}, Column(rpt, "Roomcode").OrderBy(Function(x) x).ToArray())
        Assert.Equal({"", "North"}, Column(rpt, "Builddes").OrderBy(Function(x) x).ToArray())
    End Sub

    ' ---------------------------------------------------------------- 49 expenses

    <Fact>
    Public Sub Repotherpay_ExpensesOfThePeriod()
        ' The Payitem periods are stored with Buddhist-era years. Year 2567 with month index 2
        ' selects the two March expenses, 120 + 80 = 200, and leaves out the April one.
        Start()
        Query("Insert Into Otherpayhead (Docno, Days, Payitem, Roomcode, Totalamount) Values " &
              "('OP01', '2024-03-02', '2567-03', 'R101', 120), ('OP02', '2024-03-03', '2567-03', 'R102', 80), ('OP03', '2024-04-02', '2567-04', 'R101', 50)")
        Dim f As Frm_repotherpay = Open(Of Frm_repotherpay)("mnuRepotherpay")
        f.TxtYear.Text = "2567"
        f.ComboMonth.SelectedIndex = 2
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"OP01", "OP02"}, Column(rpt, "Docno"))
        Assert.Equal(200D, Total(rpt, "Totalamount"))
    End Sub

    ' ---------------------------------------------------------------- 50 payments

    <Fact>
    Public Sub Reppay_PaymentsOfTheDateRange()
        ' PY02 is cancelled and PY03 falls in April, so only PY01 remains for March.
        Start()
        Query("Insert Into Payhead (Docno, Days, Doccode, Docname, Totalall, Billingstatus) Values " &
              "('PY01', '2024-03-02', 'AP01', 'Shop', 500, 'N'), ('PY02', '2024-03-09', 'AP01', 'Shop', 700, 'C'), ('PY03', '2024-04-02', 'AP01', 'Shop', 900, 'N')")
        Dim f As Frm_reppay = Open(Of Frm_reppay)("mnuReppay")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"PY01"}, Column(rpt, "Docno"))
    End Sub

    ''' <summary>
    ''' PY02 has Taxtype 3 and no tax, and PY03 is cancelled. The purchase-tax choice keeps PY01
    ''' only.
    ''' </summary>
    <Fact>
    Public Sub Reppay_PurchaseTaxLeavesOutUntaxedPayments()
        Start()
        Query("Insert Into Payhead (Docno, Days, Taxtype, Totaltax, Billingstatus) Values " &
              "('PY01', '2024-03-02', '1', 35, 'N'), ('PY02', '2024-03-03', '3', 0, 'N'), ('PY03', '2024-03-04', '2', 70, 'C')")
        Dim f As Frm_reppay = Open(Of Frm_reppay)("mnuReppay")
        f.RadioButton7.Checked = True
        March(f)
        Assert.Equal({"PY01"}, Column(PrintReport(f), "Docno"))
    End Sub

    ' ---------------------------------------------------------------- 51 money received

    <Fact>
    Public Sub Repreceivepayment_ReservationMoneyOfTheDateRange()
        ' Both a money-received row (RS01) and a money-paid-back row (RS02) fall in March and are
        ' listed. The received total counts only RS01's 1000, and RS03 falls in April.
        Start()
        Query("Insert Into Reservemoney (Docno, Days, Roomcode, Docname, Recvreserve, Payreserve) Values " &
              "('RS01', '2024-03-02', 'R101', 'Ann', 1000, 0), ('RS02', '2024-03-25', 'R101', 'Ann', 0, 1000), ('RS03', '2024-04-02', 'R102', 'Bob', 2000, 0)")
        Dim f As Frm_repreceivepayment = Open(Of Frm_repreceivepayment)("mnuRepreceivepayment")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"RS01", "RS02"}, Column(rpt, "Docno"))
        Assert.Equal(1000D, Total(rpt, "Recvreserve"))
    End Sub

    <Fact>
    Public Sub Repreceivepayment_OneRoomOfTheReservations()
        ' With only the end room filled, just R102 is selected. Adding R101 as the start widens
        ' the room range to R101 through R102, and R103 stays out.
        Start()
        Query("Insert Into Reservemoney (Docno, Days, Roomcode, Recvreserve) Values " &
              "('RS01', '2024-03-02', 'R101', 1000), ('RS02', '2024-03-05', 'R102', 2000), ('RS03', '2024-03-06', 'R103', 3000)")
        Dim f As Frm_repreceivepayment = Open(Of Frm_repreceivepayment)("mnuRepreceivepayment")
        f.RadioButton2.Checked = True
        March(f)
        f.TxtEnd.Text = "R102"
        Assert.Equal({"RS02"}, Column(PrintReport(f), "Docno"))
        f.TxtBegin.Text = "R101"
        Assert.Equal({"RS01", "RS02"}, Column(PrintReport(f), "Docno"))
    End Sub

    ' ---------------------------------------------------------------- 52 account entries

    ''' <summary>Account entries as Frm_accdata saves them: a head per document and its lines.</summary>
    Private Shared Sub AddEntry(ByVal mDocno As String, ByVal mDays As String, ByVal mBook As String, ByVal mStatus As String, ByVal mRecv As Decimal, ByVal mPay As Decimal)
        ' Each entry gets a head and a single line on account 1001 carrying the same received and
        ' paid amounts as the head.
        Query("Insert Into Accdatahead (Docno, Days, Bookcode, Totalrecvmoney, Totalpaymoney, Accstatus) Values (@n, @d, @b, @r, @p, @s)",
              "@n", mDocno, "@d", mDays, "@b", mBook, "@r", mRecv, "@p", mPay, "@s", mStatus)
        Query("Insert Into Accdatadetail (Docno, Docitems, Acccode, Recvmoney, Paymoney) Values (@n, 1, '1001', @r, @p)",
              "@n", mDocno, "@r", mRecv, "@p", mPay)
    End Sub

    ''' <summary>
    ''' Before March, the balance is 10000 received less 4000 paid, which is 6000. AC03's 999 is
    ''' left out because it is cancelled. In March only AC04 is listed, because AC05 is cancelled
    ''' too.
    ''' </summary>
    <Fact>
    Public Sub Repaccdata_EntriesOfTheDateRangeAndTheBalanceBefore()
        Start()
        AddEntry("AC01", "2024-02-10", "B1", "N", 10000, 0)
        AddEntry("AC02", "2024-02-20", "B1", "N", 0, 4000)
        AddEntry("AC03", "2024-02-21", "B1", "C", 0, 999)
        AddEntry("AC04", "2024-03-05", "B1", "N", 2500, 0)
        AddEntry("AC05", "2024-03-06", "B1", "C", 700, 0)
        Dim f As Frm_repaccdata = Open(Of Frm_repaccdata)("mnuRepaccdata")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"AC04"}, Column(rpt, "Docno"))
        Assert.Equal(6000D, CDec(rpt("Totalremain")))
        ' The same balance before on a machine whose culture uses the Gregorian calendar.
        Dim mCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is changed only for this print. The Finally block puts the thread's culture
        ' back even when the assertion fails, so later tests do not run under en-GB.
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            Assert.Equal(6000D, CDec(PrintReport(f)("Totalremain")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = mCulture
        End Try
    End Sub

    ''' <summary>
    ''' B2 has no entries. AC05 falls after the chosen day, and AC03 is cancelled.
    ''' </summary>
    <Fact>
    Public Sub Repaccdata_BalancePerBookAndProfitPerMonth()
        Start()
        Query("Insert Into Bookcode (Bookcode, Bookdes) Values ('B1', 'Cash'), ('B2', 'Bank')")
        AddEntry("AC01", "2024-02-10", "B1", "N", 10000, 0)
        AddEntry("AC02", "2024-02-20", "B1", "N", 0, 4000)
        AddEntry("AC03", "2024-02-21", "B1", "C", 0, 999)
        AddEntry("AC04", "2024-03-05", "B1", "N", 2500, 0)
        AddEntry("AC05", "2024-04-05", "B1", "N", 100, 0)
        Dim f As Frm_repaccdata = Open(Of Frm_repaccdata)("mnuRepaccdata")
        f.RadioButton7.Checked = True
        f.TxtDays.DateTime = New Date(2024, 3, 31)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"B1", "B2"}, Column(rpt, "Bookcode"))
        ' B1 holds 10000 − 4000 + 2500 = 8500 by the end of March. B2 reads "0", without decimals,
        ' because it has no entries at all.
        Assert.Equal({"8500.00", "0"}, Column(rpt, "Totalremain"))
        f.RadioButton8.Checked = True
        f.TxtYear.Text = "2567"
        rpt = PrintReport(f)
        ' The year view has one row per month, twelve in all, even for months without entries.
        Assert.Equal(12, Rows(rpt).Length)
        ' Skipping the first row, the next four months give February 10000 − 4000 = 6000, March
        ' 2500, April 100 and May 0. The cancelled 999 is left out of February.
        Assert.Equal({6000D, 2500D, 100D, 0D}, Rows(rpt).Skip(1).Take(4).Select(Function(r) CDec(r("Totalprofit"))).ToArray())
    End Sub

    ' ---------------------------------------------------------------- 53 maintenance

    <Fact>
    Public Sub Repmaintainroom_RepairsOfTheDateRange()
        ' MT03 falls in February, so March gives MT01 and MT02, with a total of 150 + 300 = 450.
        Start()
        Query("Insert Into Maintainroom (Docno, Days, Roomcode, Maintaindes1, Maintainstatus, Totalall) Values " &
              "('MT01', '2024-03-03', 'R101', 'Tap', '1', 150), ('MT02', '2024-03-04', 'R102', 'Door', '2', 300), ('MT03', '2024-02-28', 'R101', 'Lamp', '2', 90)")
        ' The screen is opened from a toolbar button name rather than a menu name.
        Dim f As Frm_repmaintainroom = Open(Of Frm_repmaintainroom)("ToolsBtnRepmaintainroom")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"MT01", "MT02"}, Column(rpt, "Docno"))
        Assert.Equal(450D, Total(rpt, "Totalall"))
    End Sub

    ''' <summary>
    ''' Status index 1 selects status '2', which gives MT02 and MT03. The technician choice T1 gives
    ''' MT01 and MT02, and adding the second status list at index 2 narrows that to the status-'2'
    ''' repair MT02.
    ''' </summary>
    <Fact>
    Public Sub Repmaintainroom_StatusAndTechnicianChoices()
        Start()
        Query("Insert Into Maintainroom (Docno, Days, Roomcode, Techcode, Maintainstatus) Values " &
              "('MT01', '2024-03-03', 'R101', 'T1', '1'), ('MT02', '2024-03-04', 'R102', 'T1', '2'), ('MT03', '2024-03-05', 'R103', 'T2', '2')")
        Dim f As Frm_repmaintainroom = Open(Of Frm_repmaintainroom)("ToolsBtnRepmaintainroom")
        f.RadioButton4.Checked = True
        March(f)
        f.ComboStatus.SelectedIndex = 1
        Assert.Equal({"MT02", "MT03"}, Column(PrintReport(f), "Docno"))
        f.RadioButton5.Checked = True
        March(f)
        f.TxtBegin.Text = "T1"
        Assert.Equal({"MT01", "MT02"}, Column(PrintReport(f), "Docno"))
        f.ComboStatusall.SelectedIndex = 2
        Assert.Equal({"MT02"}, Column(PrintReport(f), "Docno"))
    End Sub

    ' ---------------------------------------------------------------- 54 complaints

    <Fact>
    Public Sub Reparcomplain_ComplaintsOfTheDateRange()
        ' Only CP01 falls in March; CP02 falls in April.
        Start()
        Query("Insert Into Arcomplain (Docno, Days, Roomcode, Complaindes1, Managestatus) Values " &
              "('CP01', '2024-03-03', 'R101', 'Noise', '1'), ('CP02', '2024-04-01', 'R102', 'Smell', '1')")
        Dim f As Frm_reparcomplain = Open(Of Frm_reparcomplain)("ToolsBtnReparcomplain")
        March(f)
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"CP01"}, Column(rpt, "Docno"))
        Assert.EndsWith("Rep_arcomplainbyday.mrt", rpt.ReportFile)
    End Sub

    <Fact>
    Public Sub Reparcomplain_ComplaintsOfOneStatus()
        Start()
        ' Status index 1 selects the '2' complaint, CP02.
        Query("Insert Into Arcomplain (Docno, Days, Roomcode, Managestatus) Values ('CP01', '2024-03-03', 'R101', '1'), ('CP02', '2024-03-04', 'R102', '2')")
        Dim f As Frm_reparcomplain = Open(Of Frm_reparcomplain)("ToolsBtnReparcomplain")
        f.RadioButton4.Checked = True
        March(f)
        f.ComboManagestatus.SelectedIndex = 1
        Assert.Equal({"CP02"}, Column(PrintReport(f), "Docno"))
    End Sub

    ' ---------------------------------------------------------------- a data-entry screen's print

    <Fact>
    Public Sub Nationcode_PrintListsTheCodesInOrder()
        ' The codes are inserted out of order, and the report is expected to list them sorted by
        ' code rather than in insertion order.
        Start()
        Query("Insert Into Nationcode (Nationcode) Values ('THAI'), ('JAPANESE')")
        Dim f As Frm_nationcode = Open(Of Frm_nationcode)("mnuNationcode")
        Dim rpt As StiReport = PrintReport(f)
        Assert.Equal({"JAPANESE", "THAI"}, Column(rpt, "Nationcode"))
        Assert.EndsWith("Rep_nationcode.mrt", rpt.ReportFile)
    End Sub
End Class
