Imports DevExpress.XtraGrid.Views.Grid

''' <summary>Jobs 32-36: meter readings, period expenses, invoice processing and adjustment (with Frm_calcreduce).</summary>
Public Class MeterInvoiceTests
#Region "Helpers"
    ''' <summary>A room let on a contract as Frm_arcard saves it: no end date, monthly rent 3210 with
    ''' 7% tax included, water by condition W1 (rate 18, fixed 150) from reading 100, electricity of
    ''' Electrictype (rate 8, fixed 200, condition E1) from reading 500.</summary>
    Private Shared Sub AddContract(Optional ByVal mDoc As String = "CT00001", Optional ByVal mRoom As String = "R101",
                                   Optional ByVal mWatertype As String = "3", Optional ByVal mElectrictype As String = "1")
        ' Room R101 is priced at 3210, the same as the contract's rent, is occupied, and carries
        ' the contract number in Refdoc, which ties the room to the contract the screens look up.
        Query("Insert Into Roomcode (Roomcode, Roomname, Roomtypecode, Price, Roomstatus, Refdoc) Values (@Room, @Room, 'STD', 3210, 'OCC', @Doc)", "@Room", mRoom, "@Doc", mDoc)
        ' The contract started two months ago, so it is running in the current period, and ends a
        ' year ahead; Cardstatus 'N' marks it open (later tests set 'Y' to close it). With
        ' Renttaxcalc 'Y' at rate 7, the 3210 rent splits into 3000 trade plus 210 tax (3210 /
        ' 1.07 = 3000). Water and electricity have Taxcalc 'N', so they add no tax.
        Query("Insert Into Arcardhead (Arcarddoc, Days, Contractday, Roomcode, Roomname, Roomtypecode, Doccode, Doctitle, Docname, " &
              "Renttype, Begindaycontract, Enddaycontract, Checkendday, Taxtype, Taxrate, Payday, Beginpayitem, Cardstatus, Rentmoney, Renttaxcalc, " &
              "Watertype, Watertaxcalc, Watercondition, Waterfixrate, Waterrate, Waterbegin, " &
              "Electrictype, Electrictaxcalc, Electriccondition, Electricfixrate, Electricrate, Electricbegin, Comments, Usercode, Username) Values " &
              "(@Doc, @Begin, @Begin, @Room, @Room, 'STD', 'AR001', 'Mr', 'Somchai', '1', @Begin, @End, 'N', '1', 7, 5, @Payitem, 'N', 3210, 'Y', " &
              "@Watertype, 'N', 'W1', 150, 18, 100, @Electrictype, 'N', 'E1', 200, 8, 500, '', '001', 'Admin')",
              "@Doc", mDoc, "@Room", mRoom, "@Begin", Date.Today.AddMonths(-2), "@End", Date.Today.AddYears(1), "@Payitem", ThaiPayitem(),
              "@Watertype", mWatertype, "@Electrictype", mElectrictype)
    End Sub

    ''' <summary>A charge account of pay type 10 as Frm_acccode saves it, for the expense screens;
    ''' processing looks up the shipped rent, water and electricity accounts 4001-4003 by Paytype.</summary>
    Private Shared Sub AddAccounts()
        ' Paymoney 150 is the unit price copied into the expense lines, so two cards come to 300.
        ' Taxcalc 'N' keeps the price untaxed whatever the contract's tax type is; one test
        ' inserts the same account with 'Y' to see tax added.
        Query("Insert Into Acccode (Acccode, Accdes, Acctype, Paytype, Usecount, Paymoney, Taxcalc) Values " &
              "('4100', 'Key card', '1', '10', 'Card', 150, 'N')")
    End Sub

    ''' <summary>This month's readings as the meter screens save them for the contract: water 100 to
    ''' 125 (25 units at 20 = 500), electricity 500 to 620 (120 units at 8 = 960).</summary>
    Private Shared Sub AddReadings()
        ' Units are end minus begin: 125 - 100 = 25. The rate is 20, not the contract's 18,
        ' because 20 is what the watermeter test derives from the W1 bands for 25 units.
        Query("Insert Into Arcardwater (Arcarddoc, Roomcode, Items, Payitem, Waterbeginno, Waterendno, Waterunit, Waterrate, Watermoney) Values ('CT00001', 'R101', 0, @P, 100, 125, 25, 20, 500)", "@P", ThaiPayitem())
        ' 620 - 500 = 120 units at the contract rate 8 gives 960. Together with rent 3210 and
        ' water 500, this gives the 4670 that invoices total before any period expense.
        Query("Insert Into Arcardelectric (Arcarddoc, Roomcode, Items, Payitem, Electricbeginno, Electricendno, Electricunit, Electricrate, Electricmoney) Values ('CT00001', 'R101', 0, @P, 500, 620, 120, 8, 960)", "@P", ThaiPayitem())
    End Sub

    ''' <summary>The period key of this month as the screens that show the Thai year write it.</summary>
    Private Shared Function ThaiPayitem() As String
        ' Adding 543 converts the Gregorian year to the Thai year, and the month is padded to two
        ' digits, so March becomes "03". The result matches the Payitem the screens build from
        ' TxtYear and ComboMonth.
        Return (Date.Today.Year + 543) & "-" & Date.Today.Month.ToString("00")
    End Function

    ''' <summary>Types a value into a cell of the grid, as a user does (the view raises CellValueChanged).</summary>
    Private Shared Sub TypeCell(ByVal mView As GridView, ByVal mRow As Integer, ByVal mField As String, ByVal mValue As Object)
        ' Focus moves to the row before the value is set, so the typed row is also the focused
        ' row, as it is when a user types into it.
        mView.FocusedRowHandle = mRow
        mView.SetRowCellValue(mRow, mView.Columns(mField), mValue)
        Pump()
    End Sub

    Private Shared Function Cell(ByVal mView As GridView, ByVal mRow As Integer, ByVal mField As String) As Decimal
        ' CDec throws on a DBNull cell, so this is only used on cells the screen has already
        ' filled.
        Return CDec(mView.GetRowCellValue(mRow, mField))
    End Function

    ''' <summary>Leaves a text box: runs the form's Leave handler of that box.</summary>
    Private Shared Sub LeaveBox(ByVal mForm As Form, ByVal mHandler As String)
        ' The form itself, not the text box, is passed as sender, so this works only with handlers
        ' that read their boxes directly rather than through the sender.
        CallPrivate(mForm, mHandler, mForm, EventArgs.Empty)
        Pump()
    End Sub

    ''' <summary>Presses the screen's seek button and double-clicks the first row its seek dialog lists.</summary>
    Private Shared Sub SeekFirst(Of T As Form)(ByVal mForm As Form)
        ' The first action opens the seek dialog; the second runs the dialog's double-click
        ' handler with its own grid as sender, which picks the row and hands it back to the
        ' screen.
        WithDialog(Of T)(Sub() Press(mForm, "BtnSeek"), Sub(d) CallPrivate(d, "GridView_DoubleClick", Member(d, "GridView"), EventArgs.Empty))
    End Sub

    ''' <summary>The discount dialog of a grid line, answered: percent mode (or money mode) with mValue, saved.</summary>
    Private Shared Sub GiveDiscount(ByVal mForm As Form, ByVal mPercent As Boolean, ByVal mValue As Decimal)
        ' The discount goes to whichever grid line is focused, so callers set FocusedRowHandle
        ' first. The button handler is given the RpReduce editor as sender and Nothing for its
        ' event arguments.
        WithDialog(Of Frm_calcreduce)(Sub() CallPrivate(mForm, "RpReduce_ButtonClick", Member(mForm, "RpReduce"), Nothing), Sub(d)
                                        ' Both radio buttons are set, so the mode does not depend
                                        ' on which one the dialog checks by default.
                                        d.RadioButton1.Checked = mPercent
                                        d.RadioButton2.Checked = Not mPercent
                                        d.Calc.Value = mValue
                                        Press(d, "ToolStripSave")
                                    End Sub)
        Pump()
    End Sub
#End Region

#Region "32. Electric meter readings"
    <Fact>
    Public Sub Electricmeter_SavesUnitsTimesTheContractRate()
        Start()
        AddContract()
        Dim f As Frm_electricmeter = Open(Of Frm_electricmeter)("ToolsBtnElectricmeter")
        ' Last month's readings first; the screen, cleared after the save, then takes this month's.
        Dim mLast As Date = Date.Today.AddMonths(-1)
        ' TxtYear holds the Thai year, so shifting it by the difference of Gregorian years moves
        ' it back one only when last month falls in the previous year (in January).
        f.TxtYear.Text = CInt(f.TxtYear.Text) - Date.Today.Year + mLast.Year
        f.ComboMonth.SelectedIndex = mLast.Month - 1
        ' Typing the room fills in its open contract and the last reading, which is the contract's
        ' Electricbegin of 500.
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        Assert.Equal("CT00001", f.GridView.GetRowCellValue(0, "Arcarddoc"))
        Assert.Equal(500D, Cell(f.GridView, 0, "OldElectricmeter"))
        ' 620 - 500 = 120 units, and 120 at the contract rate 8 = 960.
        TypeCell(f.GridView, 0, "Electricmeter", 620)
        Assert.Equal(120D, Cell(f.GridView, 0, "Electricmeterunit"))
        Assert.Equal(960D, Cell(f.GridView, 0, "Electricmoney"))
        ' The period key is captured before the save, because the save clears the screen and moves
        ' it on.
        Dim mPayitem As String = f.TxtYear.Text & "-" & f.ComboMonth.Text
        Press(f, "ToolStripSave")
        Dim mRow As DataRow = Query("Select * From Arcardelectric Where Arcarddoc = 'CT00001'").Rows(0)
        Assert.Equal(mPayitem, mRow("Payitem"))
        Assert.Equal({500D, 620D, 120D, 8D, 960D}, {CDec(mRow("Electricbeginno")), CDec(mRow("Electricendno")), CDec(mRow("Electricunit")), CDec(mRow("Electricrate")), CDec(mRow("Electricmoney"))})
        Assert.Equal(960D, CDec(Scalar("Select Electricmoney From Electricmeterdetail Where Payitem = @P And Roomcode = 'R101'", "@P", mPayitem)))
        Assert.Equal("Admin", Scalar("Select Personname From Electricmeterhead Where Payitem = @P", "@P", mPayitem))
        ' This month's reading for the same room starts from last month's saved 620, so 700 gives
        ' 80 units instead of 200 from the contract's start reading.
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        TypeCell(f.GridView, 0, "Electricmeter", 700)
        Press(f, "ToolStripSave")
        Assert.Equal(80D, CDec(Scalar("Select Electricunit From Arcardelectric Where Payitem = @P", "@P", f.TxtYear.Text & "-" & f.ComboMonth.Text)))
        ' The first month listed by the seek dialog comes back with its saved reading of 620.
        SeekFirst(Of Frm_seekelectricmeter)(f)
        Assert.Contains("Edit", f.Text)
        Assert.Equal(620D, Cell(f.GridView, 0, "Electricmeter"))
    End Sub

    <Fact>
    Public Sub Electricmeter_SavesAReadingPastTheRolloverOfTheSetMeterSize()
        Start()
        AddContract()
        ' The start reading sits just below the meter's top, so a small new reading has to be
        ' treated as a rollover.
        Query("Update Arcardhead Set Electricbegin = 9950")
        Dim f As Frm_electricmeter = Open(Of Frm_electricmeter)("ToolsBtnElectricmeter")
        ' The shipped four-digit meter rolls over from 9950 to 30: 80 units.
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        ' (10000 - 9950) + 30 = 80 units, and 80 at rate 8 = 640.
        TypeCell(f.GridView, 0, "Electricmeter", 30)
        Assert.Equal({80D, 640D}, {Cell(f.GridView, 0, "Electricmeterunit"), Cell(f.GridView, 0, "Electricmoney")})
        Press(f, "ToolStripSave")
        Assert.Equal(80D, CDec(Scalar("Select Electricunit From Arcardelectric Where Arcarddoc = 'CT00001'")))
        ' The month opened again for edit takes a changed rolled-over reading: 9950 to 40, 90 units.
        SeekFirst(Of Frm_seekelectricmeter)(f)
        ' On edit, units are still counted from the saved begin of 9950: (10000 - 9950) + 40 = 90.
        TypeCell(f.GridView, 0, "Electricmeter", 40)
        myUserName = "O'Neil"  ' Start logs Admin in again for the next test.
        Press(f, "ToolStripSave")
        Assert.Equal(90D, CDec(Scalar("Select Electricunit From Arcardelectric Where Arcarddoc = 'CT00001'")))
        ' The edit save records the current user's name in the head row, and a name containing an
        ' apostrophe is stored as typed.
        Assert.Equal("O'Neil", Scalar("Select Username From Electricmeterhead"))
    End Sub

    <Fact>
    Public Sub Electricmeter_StepConditionChargesTheFirstBandFlatAndLaterBandsPerUnit()
        Start()
        AddContract(mElectrictype:="3")
        ' Conditiontype '2' with Electrictype 3 makes the contract price electricity from these
        ' bands instead of its flat rate.
        Query("Insert Into Conditionhead (Conditioncode, Conditiondes, Conditiontype, Conditionpaytype) Values ('E1', 'Step', '2', '3')")
        ' There are two bands: 0 to 50 units, and 51 upward.
        Query("Insert Into Conditiondetail (Conditioncode, Items, Beginquan, Endquan, Paymoney) Values ('E1', 1, 0, 50, 100), ('E1', 2, 51, 9999, 6)")
        Dim f As Frm_electricmeter = Open(Of Frm_electricmeter)("ToolsBtnElectricmeter")
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        ' 30 units falls in the first band and is charged the band's 100 as one sum, not 30 × 100.
        TypeCell(f.GridView, 0, "Electricmeter", 530)
        Assert.Equal(100D, Cell(f.GridView, 0, "Electricmoney"))
        ' 120 units falls in the second band: the rate cell shows 6, and 120 × 6 = 720.
        TypeCell(f.GridView, 0, "Electricmeter", 620)
        Assert.Equal(6D, Cell(f.GridView, 0, "Electricrate"))
        Assert.Equal(720D, Cell(f.GridView, 0, "Electricmoney"))
    End Sub

    <Fact>
    Public Sub Electricmeter_RefusesALowerReadingARepeatedContractAndAContractWithoutElectricity()
        Start()
        AddContract()
        ' The second contract, for R102, carries Electrictype 4, which the screen refuses further
        ' down.
        AddContract("CT00002", "R102", mElectrictype:="4")
        Dim f As Frm_electricmeter = Open(Of Frm_electricmeter)("ToolsBtnElectricmeter")
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        ' A reading below the old 500 is answered with mWarningMsg5 and reset to 0.
        TypeCell(f.GridView, 0, "Electricmeter", 400)
        Assert.Equal(Msg(f, "mWarningMsg5"), LastMessage())
        Assert.Equal(0D, Cell(f.GridView, 0, "Electricmeter"))
        ' A room already on an earlier line is refused with mWarningMsg8, and no contract is
        ' filled into the second line.
        TypeCell(f.GridView, 1, "Roomcode", "R101")
        Assert.Equal(Msg(f, "mWarningMsg8"), LastMessage())
        Assert.Equal("", f.GridView.GetRowCellValue(1, "Arcarddoc"))
        ' R102's contract, with Electrictype 4, is refused with mWarningMsg9.
        TypeCell(f.GridView, 1, "Roomcode", "R102")
        Assert.Equal(Msg(f, "mWarningMsg9"), LastMessage())
        Assert.Equal("", f.GridView.GetRowCellValue(1, "Arcarddoc"))
        ' A cleared screen has no lines, so the save is refused with mWarningMsg4 and no head row
        ' is written.
        Press(f, "ToolStripClear")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg4"), LastMessage())
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From Electricmeterhead")))
    End Sub

    <Fact>
    Public Sub Electricmeter_RefreshGivesAContractAddedAfterTheSaveARow()
        Start()
        AddContract()
        ' This saves the current month directly for R101 only; the second contract is added after
        ' it.
        Query("Insert Into Electricmeterhead (Payitem, Days, Usercode, Username) Values (@P, Now(), '001', 'Admin')", "@P", ThaiPayitem())
        Query("Insert Into Electricmeterdetail (Payitem, Roomcode, Arcarddoc, OldElectricmeter, Electricmeter, Electricmeterunit, Electricrate, Electricmoney) Values (@P, 'R101', 'CT00001', 500, 620, 120, 8, 960)", "@P", ThaiPayitem())
        ' With Electrictype 2, the new contract's line is charged the contract's fixed 200 before
        ' any reading is entered.
        AddContract("CT00002", "R102", mElectrictype:="2")
        Dim f As Frm_electricmeter = Open(Of Frm_electricmeter)("ToolsBtnElectricmeter")
        ' Refresh keeps R101's saved line (620) first and appends a line for the contract that has
        ' no saved reading yet.
        Press(f, "BtnSeekelectric")
        Assert.Equal(620D, Cell(f.GridView, 0, "Electricmeter"))
        Assert.Equal("CT00002", f.GridView.GetRowCellValue(1, "Arcarddoc"))
        ' The new line starts from the contract's Electricbegin of 500 and carries the fixed
        ' charge of 200.
        Assert.Equal({500D, 200D}, {Cell(f.GridView, 1, "OldElectricmeter"), Cell(f.GridView, 1, "Electricmoney")})
    End Sub
#End Region

#Region "33. Water meter readings"
    <Fact>
    Public Sub Watermeter_SavesUnitsAndTheMoneyOfTheTariffCondition()
        Start()
        AddContract()
        ' W1 is a band table priced per unit (types '1' and '1'), used by the contract's default
        ' Watertype of 3.
        Query("Insert Into Conditionhead (Conditioncode, Conditiondes, Conditiontype, Conditionpaytype) Values ('W1', 'Water', '1', '1')")
        ' A reading of 25 units falls in the second band (11 to 999).
        Query("Insert Into Conditiondetail (Conditioncode, Items, Beginquan, Endquan, Paymoney) Values ('W1', 1, 0, 10, 15), ('W1', 2, 11, 999, 20)")
        Dim f As Frm_watermeter = Open(Of Frm_watermeter)("ToolsBtnWatermeter")
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        Assert.Equal("CT00001", f.GridView.GetRowCellValue(0, "Arcarddoc"))
        Assert.Equal(100D, Cell(f.GridView, 0, "OldWatermeter"))
        ' 125 - 100 = 25 units; the line takes rate 20 from the second band, and 25 × 20 = 500.
        TypeCell(f.GridView, 0, "Watermeter", 125)
        Assert.Equal(25D, Cell(f.GridView, 0, "Watermeterunit"))
        Assert.Equal(500D, Cell(f.GridView, 0, "Watermoney"))
        Press(f, "ToolStripSave")
        Dim mPayitem As String = f.TxtYear.Text & "-" & f.ComboMonth.Text
        Dim mRow As DataRow = Query("Select * From Arcardwater Where Arcarddoc = 'CT00001'").Rows(0)
        Assert.Equal(mPayitem, mRow("Payitem"))
        Assert.Equal({100D, 125D, 25D, 20D, 500D}, {CDec(mRow("Waterbeginno")), CDec(mRow("Waterendno")), CDec(mRow("Waterunit")), CDec(mRow("Waterrate")), CDec(mRow("Watermoney"))})
        Assert.Equal(500D, CDec(Scalar("Select Watermoney From Watermeterdetail Where Payitem = @P And Roomcode = 'R101'", "@P", mPayitem)))
        Assert.Equal(mPayitem, Scalar("Select Payitem From Watermeterhead"))

        ' Saving the month again is refused; the month found through the seek dialog comes back in
        ' Edit mode, where a new reading replaces the saved lines and delete removes them.
        Press(f, "ToolStripSave")
        ' A second save of a month already saved in Add mode is refused with mDupMsg.
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())
        SeekFirst(Of Frm_seekwatermeter)(f)
        Assert.Contains("Edit", f.Text)
        ' The edited month keeps its begin of 100, so 130 gives 30 units, and 30 × 20 = 600. The
        ' saved lines are replaced, not added to, so Watermeterdetail still holds one row.
        TypeCell(f.GridView, 0, "Watermeter", 130)
        Press(f, "ToolStripSave")
        Assert.Equal({30D, 600D}, {CDec(Scalar("Select Waterunit From Arcardwater")), CDec(Scalar("Select Watermoney From Arcardwater"))})
        Assert.Equal(1L, CLng(Scalar("Select Count(*) From Watermeterdetail")))
        ' Delete removes the head, its lines and the copy kept in Arcardwater.
        Press(f, "ToolStripDel")
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From Watermeterhead") + Scalar("Select Count(*) From Watermeterdetail") + Scalar("Select Count(*) From Arcardwater")))
    End Sub

    <Fact>
    Public Sub Watermeter_AMeterThatWentRoundCountsFromItsLastReadingAndALowerReadingIsRefused()
        Start()
        AddContract(mWatertype:="1")
        ' This is an earlier period's reading for the contract. Its end, 9990, becomes the old
        ' reading instead of the contract's Waterbegin of 100.
        Query("Insert Into Arcardwater (Arcarddoc, Roomcode, Items, Payitem, Waterbeginno, Waterendno, Waterunit, Waterrate, Watermoney) Values ('CT00001', 'R101', 0, '2500-01', 9900, 9990, 90, 18, 1620)")
        Dim f As Frm_watermeter = Open(Of Frm_watermeter)("ToolsBtnWatermeter")
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        Assert.Equal(9990D, Cell(f.GridView, 0, "OldWatermeter"))
        ' (10000 - 9990) + 15 = 25 units, and 25 at the contract rate 18 = 450.
        TypeCell(f.GridView, 0, "Watermeter", 15)
        Assert.Equal(25D, Cell(f.GridView, 0, "Watermeterunit"))
        Assert.Equal(450D, Cell(f.GridView, 0, "Watermoney"))
        ' 5000 is below 9990 but is not taken as a rollover: it is refused with mWarningMsg5 and
        ' the money is reset to 0.
        TypeCell(f.GridView, 0, "Watermeter", 5000)
        Assert.Equal(Msg(f, "mWarningMsg5"), LastMessage())
        Assert.Equal(0D, Cell(f.GridView, 0, "Watermoney"))
        Query("Update Arcardhead Set Watertype = '4'")
        TypeCell(f.GridView, 1, "Roomcode", "R101")
        Assert.Contains(Msg(f, "mWarningMsg7"), Messages)
    End Sub

    <Fact>
    Public Sub Watermeter_SavesAReadingPastTheRolloverOfTheSetMeterSize()
        Start()
        AddContract(mWatertype:="1")
        ' The start reading sits just below the meter's top, so readings of 30 and 40 count as
        ' rollovers.
        Query("Update Arcardhead Set Waterbegin = 9950")
        Dim f As Frm_watermeter = Open(Of Frm_watermeter)("ToolsBtnWatermeter")
        ' The shipped four-digit meter rolls over from 9950 to 30: 80 units.
        TypeCell(f.GridView, 0, "Roomcode", "R101")
        ' With Watertype 1, the contract rate 18 applies: (10000 - 9950) + 30 = 80 units, and 80 ×
        ' 18 = 1440.
        TypeCell(f.GridView, 0, "Watermeter", 30)
        Assert.Equal({80D, 1440D}, {Cell(f.GridView, 0, "Watermeterunit"), Cell(f.GridView, 0, "Watermoney")})
        Press(f, "ToolStripSave")
        Assert.Equal(80D, CDec(Scalar("Select Waterunit From Arcardwater Where Arcarddoc = 'CT00001'")))
        ' The month opened again for edit takes a changed rolled-over reading: 9950 to 40, 90 units.
        SeekFirst(Of Frm_seekwatermeter)(f)
        ' The edit counts from the saved begin of 9950: (10000 - 9950) + 40 = 90 units.
        TypeCell(f.GridView, 0, "Watermeter", 40)
        Press(f, "ToolStripSave")
        Assert.Equal(90D, CDec(Scalar("Select Waterunit From Arcardwater Where Arcarddoc = 'CT00001'")))
    End Sub
    <Fact>
    Public Sub Watermeter_RefreshKeepsTheSavedRowOfAClosedContract()
        Start()
        AddContract()
        Query("Insert Into Watermeterhead (Payitem, Days, Usercode, Username) Values (@P, Now(), '001', 'Admin')", "@P", ThaiPayitem())
        Query("Insert Into Watermeterdetail (Payitem, Roomcode, Arcarddoc, OldWatermeter, Watermeter, Watermeterunit, Waterrate, Watermoney) Values (@P, 'R101', 'CT00001', 100, 125, 25, 20, 500)", "@P", ThaiPayitem())
        ' Closing the contract after its reading was saved must not drop that saved line from the
        ' month.
        Query("Update Arcardhead Set Cardstatus = 'Y'")
        Dim f As Frm_watermeter = Open(Of Frm_watermeter)("ToolsBtnWatermeter")
        ' Refresh still shows the saved reading of 125 for the closed contract.
        Press(f, "BtnSeekWater")
        Assert.Equal(125D, Cell(f.GridView, 0, "Watermeter"))
    End Sub
#End Region

#Region "34. Period expenses"
    <Fact>
    Public Sub Otherpay_SavesTheChargesOfTheRoomsContract()
        Start()
        AddContract()
        AddAccounts()
        Dim f As Frm_otherpay = Open(Of Frm_otherpay)("ToolsBtnOtherpay")
        ' The grid opens with numbered empty lines, Items 1 and 2.
        Assert.Equal({1, 2}, {CInt(f.GridView.GetRowCellValue(0, "Items")), CInt(f.GridView.GetRowCellValue(1, "Items"))})
        ' The running number comes from the Docno counter; the first document is OP00001 and the
        ' counter is saved as 1.
        Press(f, "BtnRundoc")
        Assert.Equal("OP00001", f.TxtDocno.Text)
        f.TxtRoomcode.Text = "R101"
        LeaveBox(f, "TxtRoomcode_Leave")
        Assert.Equal("CT00001", f.TxtArcarddoc.Text)
        Assert.Equal("Somchai", f.TxtDocname.Text)
        ' Choosing the account fills in its description and its price of 150.
        TypeCell(f.GridView, 0, "Acccode", "4100")
        Assert.Equal("Key card", f.GridView.GetRowCellValue(0, "Accdes"))
        ' 2 × 150 = 300 for the line; the document total follows the line total.
        TypeCell(f.GridView, 0, "Quan", 2)
        Assert.Equal(300D, Cell(f.GridView, 0, "Amount"))
        Assert.Equal(300D, f.TxtTotalamount.Value)
        Press(f, "ToolStripSave")
        Dim mHead As DataRow = Query("Select * From Otherpayhead").Rows(0)
        ' The head takes the current period, the room's contract and the contract's Taxtype '1'.
        Assert.Equal({"OP00001", ThaiPayitem(), "R101", "CT00001", "1"}, {mHead("Docno"), mHead("Payitem"), mHead("Roomcode"), mHead("Arcarddoc"), mHead("Taxtype")})
        Assert.Equal(300D, CDec(mHead("Totalamount")))
        Dim mLine As DataRow = Query("Select * From Otherpaydetail Where Docno = 'OP00001'").Rows(0)
        Assert.Equal({"4100", "10"}, {mLine("Acccode"), mLine("Paytype")})
        Assert.Equal({2D, 150D, 300D}, {CDec(mLine("Quan")), CDec(mLine("Price")), CDec(mLine("Amount"))})
        ' Saving a document numbered by BtnRundoc advances the counter.
        Assert.Equal(1, CInt(Scalar("Select Otherpaydocrun From Docno")))
    End Sub

    <Fact>
    Public Sub Otherpay_ChargesTypedBeforeTheRoomAllTakeTheContractsTax()
        Start()
        AddContract()
        ' Tax type 2 at 10% is what turns the taxable account's price of 150 into 165.
        Query("Update Arcardhead Set Taxtype = '2', Taxrate = 10")
        ' The same account as in AddAccounts, but with Taxcalc 'Y', so its lines are taxed.
        Query("Insert Into Acccode (Acccode, Accdes, Acctype, Paytype, Usecount, Paymoney, Taxcalc) Values ('4100', 'Key card', '1', '10', 'Card', 150, 'Y')")
        Dim f As Frm_otherpay = Open(Of Frm_otherpay)("ToolsBtnOtherpay")
        TypeCell(f.GridView, 0, "Acccode", "4100")
        TypeCell(f.GridView, 1, "Acccode", "4100")
        f.TxtRoomcode.Text = "R101"
        LeaveBox(f, "TxtRoomcode_Leave")
        ' Lines typed before the room are repriced once the room's contract is known: 150 × 1.10 =
        ' 165 each, for a total of 330.
        Assert.Equal({165D, 165D, 330D}, {Cell(f.GridView, 0, "Amount"), Cell(f.GridView, 1, "Amount"), f.TxtTotalamount.Value})
    End Sub

    <Fact>
    Public Sub Otherpay_RefusesAMissingNumberChargeOrRoomAndANumberInUse()
        Start()
        AddContract()
        AddAccounts()
        Dim f As Frm_otherpay = Open(Of Frm_otherpay)("ToolsBtnOtherpay")
        ' Each save below fails on the first missing item in turn: the number (mWarningMsg1), then
        ' a charge (mWarningMsg2), then the room (mWarningMsg6).
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg1"), LastMessage())
        f.TxtDocno.Text = "X1"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg2"), LastMessage())
        TypeCell(f.GridView, 0, "Acccode", "4100")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg6"), LastMessage())
        ' X1 now exists in Otherpayhead, so the otherwise complete document meets mDupMsg and none
        ' of its lines are written.
        Query("Insert Into Otherpayhead (Docno, Days, Payitem) Values ('X1', @D, '2500-01')", "@D", Date.Today)
        f.TxtRoomcode.Text = "R101"
        LeaveBox(f, "TxtRoomcode_Leave")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From Otherpaydetail")))
    End Sub

    <Fact>
    Public Sub Otherpay_ASavedDocumentFoundThroughItsSeekDialogIsChangedAndDeleted()
        Start()
        AddContract()
        AddAccounts()
        Dim f As Frm_otherpay = Open(Of Frm_otherpay)("ToolsBtnOtherpay")
        f.TxtDocno.Text = "X1"
        f.TxtRoomcode.Text = "R101"
        LeaveBox(f, "TxtRoomcode_Leave")
        ' Next month, VAT excluded: neither is the screen's default.
        f.ComboMonth.SelectedIndex = Date.Today.Month Mod 12
        f.ComboTaxtype.SelectedIndex = 1
        ' The key is read after the month is changed, so it is the period the save should keep.
        Dim mPayitem As String = f.TxtYear.Text & "-" & f.ComboMonth.Text
        TypeCell(f.GridView, 0, "Acccode", "4100")
        Press(f, "ToolStripSave")
        ' The dialog's fifth option is checked, X1 is typed and searched, and the found row is
        ' double-clicked to load it.
        WithDialog(Of Frm_seekotherpay)(Sub() Press(f, "BtnSeek"), Sub(d)
                                          d.RadioButton5.Checked = True
                                          d.TxtSeek.Text = "X1"
                                          Press(d, "BtnSeek")
                                          CallPrivate(d, "GridView_DoubleClick", d.GridView, EventArgs.Empty)
                                      End Sub)
        Assert.Equal("X1", f.TxtDocno.Text)
        Assert.Contains("Edit", f.Text)
        ' A new price of 200 on the single line updates both the line amount and the head total.
        TypeCell(f.GridView, 0, "Price", 200)
        Press(f, "ToolStripSave")
        Assert.Equal(200D, CDec(Scalar("Select Totalamount From Otherpayhead Where Docno = 'X1'")))
        Assert.Equal(200D, CDec(Scalar("Select Amount From Otherpaydetail Where Docno = 'X1'")))
        ' The edit keeps the period and the tax type (index 1 saved as "2") chosen before the
        ' first save.
        Assert.Equal({mPayitem, "2"}, {Scalar("Select Payitem From Otherpayhead"), Scalar("Select Taxtype From Otherpayhead")})
        ' Leaving the number box loads X1 again so that delete has a document to remove.
        f.TxtDocno.Text = "X1"
        LeaveBox(f, "TxtDocno_Leave")
        Press(f, "ToolStripDel")
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From Otherpayhead") + Scalar("Select Count(*) From Otherpaydetail")))
    End Sub
#End Region

#Region "35. Invoice processing"
    <Fact>
    Public Sub Calccard_ProcessingBillsRentWaterElectricityAndThePeriodsExpenses()
        Start()
        AddContract()
        AddAccounts()
        AddReadings()
        ' This expense document is in the current period for R101's contract, so processing bills
        ' it as well.
        Query("Insert Into Otherpayhead (Docno, Payitem, Roomcode, Arcarddoc, Taxtype, Totalamount) Values ('OP00001', @P, 'R101', 'CT00001', '1', 150)", "@P", ThaiPayitem())
        Query("Insert Into Otherpaydetail (Docno, Payitem, Items, Acccode, Accdes, Acctype, Paytype, Taxcalc, Quan, Price, Sumprice, Priceamount, Amount) Values ('OP00001', @P, 1, '4100', 'Key card', '1', '10', 'N', 1, 150, 150, 150, 150)", "@P", ThaiPayitem())
        ' The screen opens on the current period.
        Dim f As Frm_calccard = Open(Of Frm_calccard)("BtnQ2")
        Assert.Equal(ThaiPayitem(), f.TxtYear.Text & "-" & f.ComboMonth.Text)
        ' Processing writes one invoice per running contract: rent 4001, water 4002, electricity
        ' 4003, and then the period's expense lines.
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mProcessMsg"), LastMessage())
        Dim mLines As DataTable = Query("Select * From Calccarddetail Where Docno = 'IV00001' Order By Items")
        Assert.Equal({"4001", "4002", "4003", "4100"}, mLines.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Acccode"))).ToArray())
        ' Only rent is taxed: 3210 / 1.07 gives 3000 trade and 210 tax.
        Assert.Equal({3210D, 3000D, 210D, 3210D}, {CDec(mLines.Rows(0)("Price")), CDec(mLines.Rows(0)("Moneytrade")), CDec(mLines.Rows(0)("Moneytax")), CDec(mLines.Rows(0)("Amount"))})
        Assert.Equal({100D, 125D, 25D, 20D, 500D}, {CDec(mLines.Rows(1)("Meterbeginno")), CDec(mLines.Rows(1)("Meterendno")), CDec(mLines.Rows(1)("Quan")), CDec(mLines.Rows(1)("Price")), CDec(mLines.Rows(1)("Amount"))})
        Assert.Equal({120D, 8D, 960D}, {CDec(mLines.Rows(2)("Quan")), CDec(mLines.Rows(2)("Price")), CDec(mLines.Rows(2)("Amount"))})
        ' An expense line takes its account description with the source document number in
        ' brackets.
        Assert.Equal("Key card (OP00001)", mLines.Rows(3)("Accdes"))
        Dim mHead As DataRow = Query("Select * From Calccardhead").Rows(0)
        Assert.Equal({ThaiPayitem(), "CT00001", "Somchai", "N"}, {mHead("Payitem"), mHead("Arcarddoc"), mHead("Docname"), mHead("Calccardstatus")})
        ' 3210 + 500 + 960 + 150 = 4820. Trade and tax hold only rent, because the other lines are
        ' untaxed.
        Assert.Equal({3000D, 210D, 4820D}, {CDec(mHead("Totaltrade")), CDec(mHead("Totaltax")), CDec(mHead("Totalall"))})
        ' Each invoice also opens a debt row for the contract, unpaid ('N'), with the whole total
        ' remaining.
        Dim mDebt As DataRow = Query("Select * From Arcarddetail").Rows(0)
        Assert.Equal({"IV00001", ThaiPayitem(), "N"}, {mDebt("Calccarddoc"), mDebt("Payitem"), mDebt("Paystatus")})
        Assert.Equal(4820D, CDec(mDebt("Totalremain")))
        Assert.Equal("IV00001", f.GridView.GetRowCellValue(0, "Docno"))
    End Sub

    <Fact>
    Public Sub Calccard_ProcessingBillsATenantWhoseNameHasAnApostrophe()
        Start()
        AddContract()
        ' Doubled quotes in SQL store single apostrophes, which processing must copy intact to the
        ' invoice.
        Query("Update Arcardhead Set Docname = 'O''Neil', Comments = 'Tenant''s car in bay 2'")
        ' An extra monthly room charge on the contract is billed as its own line, carrying its
        ' description unchanged.
        Query("Insert Into Arcardroommoney (Arcarddoc, Roomcode, Items, Acccode, Accdes, Acctype, Paytype, Taxcalc, Usecount, Quan, Price, Sumprice) Values ('CT00001', 'R101', 1, 'A01', 'Rent, Lad''prao', '1', '10', 'N', 'Month', 1, 3500, 3500)")
        Dim f As Frm_calccard = Open(Of Frm_calccard)("BtnQ2")
        Press(f, "ToolStripSave")
        Assert.Equal("O'Neil", Scalar("Select Docname From Calccardhead"))
        Assert.Equal("Tenant's car in bay 2", Scalar("Select Comments From Calccardhead"))
        Assert.Equal("Rent, Lad'prao", Scalar("Select Accdes From Calccarddetail Where Acccode = 'A01'"))
    End Sub

    <Fact>
    Public Sub Calccard_AProcessedPeriodIsRedoneInPlaceLeavesPaidCardsAndIsCancelledByDelete()
        Start()
        AddContract()
        AddAccounts()
        AddReadings()
        Dim f As Frm_calccard = Open(Of Frm_calccard)("BtnQ2")
        Press(f, "ToolStripSave")
        ' Changing the saved electricity from 960 to 1040 shows whether a second run recalculates
        ' the invoice.
        Query("Update Arcardelectric Set Electricunit = 130, Electricmoney = 1040")
        Press(f, "ToolStripSave")
        ' The redo shows mWarningMsg3 as the next-to-last message, and another message follows it.
        Assert.Contains(Msg(f, "mWarningMsg3"), Messages(Messages.Count - 2))
        Assert.Equal(1L, CLng(Scalar("Select Count(*) From Calccardhead")))
        Assert.Equal(1L, CLng(Scalar("Select Count(*) From Arcarddetail")))
        ' The existing invoice is updated in place, not duplicated: 3210 + 500 + 1040 = 4750.
        Assert.Equal(4750D, CDec(Scalar("Select Totalall From Calccardhead Where Docno = 'IV00001'")))

        ' Marking the debt paid with a receipt number stands for a paid card.
        Query("Update Arcarddetail Set Paystatus = 'Y', Paydoc = 'RE00001'")
        ' Zeroing the electricity would change the total if a paid card were processed again; the
        ' total stays 4750.
        Query("Update Arcardelectric Set Electricmoney = 0")
        Press(f, "ToolStripSave")
        ' Delete leaves a paid invoice open ('N').
        Press(f, "ToolStripDel")
        Assert.Equal(4750D, CDec(Scalar("Select Totalall From Calccardhead Where Docno = 'IV00001'")))
        Assert.Equal("N", Scalar("Select Calccardstatus From Calccardhead"))

        ' Once unpaid again, delete cancels the invoice ('C') and removes its debt row.
        Query("Update Arcarddetail Set Paystatus = 'N', Paydoc = ''")
        Press(f, "ToolStripDel")
        Assert.Equal("C", Scalar("Select Calccardstatus From Calccardhead"))
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From Arcarddetail")))
    End Sub

    <Fact>
    Public Sub Calccard_APermissionRowWithoutAddStopsProcessing()
        Start()
        AddContract()
        AddAccounts()
        ' The permission row allows opening but not adding, which disables Save.
        Query("Insert Into Permission (Usercode, Formname, Canopen, Canadd, Canedit, Candelete, Canprint, Candesign) Values ('001', 'Frm_calccard', 'Y', 'N', 'N', 'Y', 'Y', 'Y')")
        Dim f As Frm_calccard = Open(Of Frm_calccard)("BtnQ2")
        Assert.False(f.ToolStripSave.Enabled)
        ' Running the process directly with Add denied writes no invoice and shows no message.
        CallPrivate(f, "CalcData") ' what F2 runs
        Assert.Equal(0L, CLng(Scalar("Select Count(*) From Calccardhead")))
        Assert.Empty(Messages)
    End Sub
#End Region

#Region "36. Invoice adjustment and Frm_calcreduce"
    <Fact>
    Public Sub Calccardedit_BillsARoomWithLineDiscountsOfAPercentAndAnAmount()
        Start()
        AddContract()
        AddAccounts()
        AddReadings()
        Dim f As Frm_calccardedit = Open(Of Frm_calccardedit)("ToolsBtnCalccardedit")
        Press(f, "BtnRundoc")
        f.TxtRoomcode.Text = "R101"
        LeaveBox(f, "TxtRoomcode_Leave")
        ' Loading the room's charges ends with mWarningMsg7 as the last message.
        Assert.EndsWith(Msg(f, "mWarningMsg7"), LastMessage())
        Assert.Equal("CT00001", f.TxtArcarddoc.Text)
        ' Only rent, water and electricity appear, because this test inserts no period expense.
        Assert.Equal({"4001", "4002", "4003"}, Enumerable.Range(0, f.GridView.RowCount).Select(Function(i) CStr(f.GridView.GetRowCellValue(i, "Acccode"))).ToArray())
        ' 3210 + 500 + 960 = 4670.
        Assert.Equal(4670D, f.TxtTotalall.Value)

        f.GridView.FocusedRowHandle = 0
        ' 10% of 3210 = 321, leaving 2889, which splits into 2700 trade and 189 tax.
        GiveDiscount(f, True, 10)
        Assert.Equal({321D, 10D, 2700D, 189D, 2889D}, {Cell(f.GridView, 0, "Reduceitemmoney"), Cell(f.GridView, 0, "Reduceitempercent"), Cell(f.GridView, 0, "Moneytrade"), Cell(f.GridView, 0, "Moneytax"), Cell(f.GridView, 0, "Amount")})
        f.GridView.FocusedRowHandle = 1
        ' The amount mode takes 50 off water, 500 to 450, and leaves the percent at 0.
        GiveDiscount(f, False, 50)
        Assert.Equal({50D, 0D, 450D}, {Cell(f.GridView, 1, "Reduceitemmoney"), Cell(f.GridView, 1, "Reduceitempercent"), Cell(f.GridView, 1, "Amount")})
        ' 4670 - 321 - 50 = 4299.
        Assert.Equal(4299D, f.TxtTotalall.Value)

        Press(f, "ToolStripSave")
        Dim mHead As DataRow = Query("Select * From Calccardhead").Rows(0)
        Assert.Equal({"IV00001", ThaiPayitem(), "CT00001", "N"}, {mHead("Docno"), mHead("Payitem"), mHead("Arcarddoc"), mHead("Calccardstatus")})
        Assert.Equal({2700D, 189D, 4299D}, {CDec(mHead("Totaltrade")), CDec(mHead("Totaltax")), CDec(mHead("Totalall"))})
        ' Each line keeps its own discount: 321 on rent and 50 on water.
        Assert.Equal({321D, 50D}, Query("Select Reduceitemmoney From Calccarddetail Where Docno = 'IV00001' Order By Items").Rows.Cast(Of DataRow).Take(2).Select(Function(r) CDec(r(0))).ToArray())
        Assert.Equal(4299D, CDec(Scalar("Select Totalremain From Arcarddetail Where Calccarddoc = 'IV00001'")))
        ' The first invoice numbered by BtnRundoc sets the invoice counter to 1.
        Assert.Equal(1, CInt(Scalar("Select Calccarddocrun From Docno")))
    End Sub

    <Fact>
    Public Sub Calccardedit_AnInvoiceFoundThroughItsSeekDialogTakesABillDiscountUnlessItIsPaid()
        Start()
        AddContract()
        AddAccounts()
        AddReadings()
        Dim p As Frm_calccard = Open(Of Frm_calccard)("BtnQ2")
        ' The form that processes the period is closed before the edit screen opens, so only the
        ' edit screen acts on invoice IV00001.
        Press(p, "ToolStripSave")
        p.Close()
        Dim f As Frm_calccardedit = Open(Of Frm_calccardedit)("ToolsBtnCalccardedit")
        SeekFirst(Of Frm_seekcalccardedit)(f)
        Assert.Equal("IV00001", f.TxtDocno.Text)
        Assert.Contains("Edit", f.Text)
        Assert.Equal(4670D, f.TxtTotalall.Value)
        ' A bill discount of 10% of 4670 gives 467, so the total becomes 4203.
        f.TxtTotalreducepercent.Value = 10
        LeaveBox(f, "TxtTotalreducepercent_Leave")
        ' The percentage is turned into money when its box is left.
        Assert.Equal(467D, f.TxtTotalreducemoney.Value)
        Press(f, "ToolStripSave")
        Assert.Equal({467D, 4203D}, {CDec(Scalar("Select Totalreducemoney From Calccardhead")), CDec(Scalar("Select Totalall From Calccardhead"))})
        Assert.Equal(4203D, CDec(Scalar("Select Totalremain From Arcarddetail")))
        Assert.Equal(1L, CLng(Scalar("Select Count(*) From Arcarddetail")))

        ' The debt is marked paid, as a receipt would mark it.
        Query("Update Arcarddetail Set Paystatus = 'Y', Paydoc = 'RE00001'")
        ' The invoice is loaded again, so the screen sees its paid state.
        f.TxtDocno.Text = "IV00001"
        LeaveBox(f, "TxtDocno_Leave")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg5"), LastMessage())
        Assert.Equal(4203D, CDec(Scalar("Select Totalall From Calccardhead")))
        ' With another month chosen, the paid invoice is still not cancelled.
        f.ComboMonth.SelectedIndex = (f.ComboMonth.SelectedIndex + 1) Mod 12
        Press(f, "ToolStripDel")
        Assert.Equal(Msg(f, "mWarningMsg5"), LastMessage())
        Assert.Equal(1L, CLng(Scalar("Select Count(*) From Arcarddetail")))
    End Sub

    <Fact>
    Public Sub Calccardedit_RefusesAMissingNumberNoLinesAndASecondOpenInvoiceOfThePeriod()
        Start()
        AddContract()
        AddAccounts()
        AddReadings()
        Dim f As Frm_calccardedit = Open(Of Frm_calccardedit)("ToolsBtnCalccardedit")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg"), LastMessage())
        f.TxtDocno.Text = "X1"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg6"), LastMessage())
        ' An open invoice for the room already exists in this period, entered directly.
        Query("Insert Into Calccardhead (Docno, Days, Payitem, Dateline, Roomcode, Arcarddoc, Taxtype, Taxrate, Totalall, Calccardstatus) Values ('X0', @D, @P, @D, 'R101', 'CT00001', '1', 7, 3210, 'N')", "@D", Date.Today, "@P", ThaiPayitem())
        Query("Insert Into Calccarddetail (Docno, Payitem, Items, Acccode, Accdes, Acctype, Paytype, Taxcalc, Quan, Price, Sumprice, Amount) Values ('X0', @P, 1, '4001', 'Rent', '1', '11', 'Y', 1, 3210, 3210, 3210)", "@P", ThaiPayitem())
        ' Leaving the room finds the open invoice X0 and loads its number.
        f.TxtRoomcode.Text = "R101"
        LeaveBox(f, "TxtRoomcode_Leave")
        Assert.Equal("X0", f.TxtDocno.Text)
        ' A new number is drawn over X0, and saving it is refused with a message beginning with
        ' mWarningMsg3, so the period still holds one invoice.
        Press(f, "BtnRundoc")
        Press(f, "ToolStripSave")
        Assert.StartsWith(Msg(f, "mWarningMsg3"), LastMessage())
        Assert.Equal(1L, CLng(Scalar("Select Count(*) From Calccardhead")))
    End Sub
#End Region
End Class
