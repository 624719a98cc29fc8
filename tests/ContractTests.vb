''' <summary>
''' Jobs 27-31: the rental contract card (with its cancel and seek dialogs), reservation, deposit
''' and insurance money, and room transfer.
''' </summary>
Public Class ContractTests

    ''' <summary>Types a text into a box and leaves it, as a user tabs on.</summary>
    Private Shared Sub Type(ByVal mForm As Form, ByVal mBox As String, ByVal mText As String)
        ' The control is found through Member, which tries the underscore-prefixed field before
        ' the plain name and walks up the base types. Setting Text raises no Leave event, so the
        ' screen's own check runs only because the next call invokes its _Leave handler directly.
        CType(Member(mForm, mBox), Control).Text = mText
        CallPrivate(mForm, mBox & "_Leave", mForm, EventArgs.Empty)
    End Sub

    ''' <summary>Picks the row of a seek dialog that its search shows first, as a double click does.</summary>
    Private Shared Sub Pick(ByVal mDialog As Form, ByVal mSeek As String)
        ' Press pumps the message loop after the search, so the grid has been refilled before the
        ' double-click handler runs and takes the row that the search left first.
        CType(Member(mDialog, "TxtSeek"), Control).Text = mSeek
        Press(mDialog, "BtnSeek")
        CallPrivate(mDialog, "GridView_DoubleClick", mDialog, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Writes the Roomcode row straight to the database. Every room gets type STD, floor F1 and
    ''' building B1, and its name is "Room " plus the code, so R102 becomes "Room R102", which the
    ''' transfer test expects on the contract header. The default price of 3500 equals the A01 rent
    ''' amount.
    ''' </summary>
    Private Shared Sub Room(ByVal mCode As String, ByVal mStatus As String, Optional ByVal mRefdoc As String = "", Optional ByVal mPrice As Decimal = 3500)
        Query("Insert Into Roomcode (Roomcode, Roomname, Roomtypecode, Floorcode, Buildcode, Price, Roomstatus, Refdoc) Values (@c, @n, 'STD', 'F1', 'B1', @p, @s, @r)",
              "@c", mCode, "@n", "Room " & mCode, "@p", mPrice, "@s", mStatus, "@r", mRefdoc)
    End Sub

    ''' <summary>An open contract on an occupied room, with the header columns that the money screens read.</summary>
    Private Shared Sub OpenContract(ByVal mDoc As String, ByVal mRoom As String)
        ' The room is marked OCC with Refdoc set to the contract number, the same pair that a
        ' saved contract card leaves on its room. The header row then gets status N, tenant T01
        ' and the room's name.
        Room(mRoom, "OCC", mDoc)
        Query("Insert Into Arcardhead (Arcarddoc, Roomcode, Roomname, Doccode, Docname, Cardstatus) Values (@d, @r, @n, 'T01', 'Somchai', 'N')",
              "@d", mDoc, "@r", mRoom, "@n", "Room " & mRoom)
    End Sub

    ''' <summary>Opens the contract card and fills a new contract of room R101 for tenant T01, with one rent line.</summary>
    Private Shared Function NewContract() As Frm_arcard
        ' R101 starts EMP with an empty Refdoc, so a save must change both. The tenant and the
        ' rent account with its amount of 3500 are seeded before the card opens.
        Room("R101", "EMP")
        Query("Insert Into Arcode (Arcode, Artitle, Arname, Araddr1, Artel) Values ('T01', 'Mr.', 'Somchai', '1 Road', '0812345678')")
        Query("Insert Into Acccode (Acccode, Accdes, Acctype, Paytype, Paymoney, Taxcalc) Values ('A01', 'Rent', '1', '10', 3500, 'Y')")
        ' Opening from Frm_main's toolbar button, as a user does, pumps messages, so the card has
        ' loaded before it is filled.
        Dim f As Frm_arcard = Open(Of Frm_arcard)("ToolsBtnArcard")
        Type(f, "TxtRoomcode", "R101")
        ' On the freshly reset database the first number given here is CT00001. After one saved
        ' contract the run counter in Docno reads 1.
        Press(f, "BtnRundoc")
        Type(f, "TxtDoccode", "T01")
        ' Row 0 is focused first, because SetFocusedRowCellValue writes into the focused row.
        ' Setting Acccode to A01 gives the rent line whose Sumprice of 3500 is checked after the
        ' save.
        f.GridView.FocusedRowHandle = 0
        f.GridView.SetFocusedRowCellValue(f.GridView.Columns("Acccode"), "A01")
        Return f
    End Function

    <Fact>
    Public Sub Arcard_SavesTheContractAndOccupiesItsRoom()
        Start()
        Dim f As Frm_arcard = NewContract()
        ' The texts below carry apostrophes, and the asserts require them to come back from the
        ' database unchanged through the header, money and guest tables.
        f.TxtDocaddr1.Text = "9 Lad'prao Road"
        f.TxtComments.Text = "Tenant's car in bay 2"
        f.GridView.SetFocusedRowCellValue(f.GridView.Columns("Accdes"), "Rent, Lad'prao")
        f.GridViewGuest.FocusedRowHandle = 0
        f.GridViewGuest.SetFocusedRowCellValue(f.GridViewGuest.Columns("Arcode"), "T01")
        f.GridViewGuest.SetFocusedRowCellValue(f.GridViewGuest.Columns("Arnickname"), "Noi's")
        Press(f, "ToolStripSave")
        ' Rows(0) is the only header, because Start reset the tables to the schema's first rows.
        Dim mHead As DataRow = Query("Select * From Arcardhead").Rows(0)
        Assert.Equal("CT00001", mHead("Arcarddoc"))
        Assert.Equal("R101", mHead("Roomcode"))
        Assert.Equal("Somchai", mHead("Docname"))
        Assert.Equal("9 Lad'prao Road", mHead("Docaddr1"))
        Assert.Equal("Tenant's car in bay 2", mHead("Comments"))
        Assert.Equal("Rent, Lad'prao", Scalar("Select Accdes From Arcardroommoney Where Arcarddoc='CT00001'"))
        Assert.Equal("Noi's", Scalar("Select Arnickname From Arcardinroom Where Arcarddoc='CT00001' And Arname='Somchai'"))
        ' The room price and the A01 line are both 3500, so this value alone cannot show which of
        ' the two the header took.
        Assert.Equal(3500D, CDec(mHead("Rentmoney")))
        Assert.Equal("N", mHead("Cardstatus"))
        Dim mRoom As DataRow = Query("Select * From Roomcode Where Roomcode='R101'").Rows(0)
        Assert.Equal("OCC", mRoom("Roomstatus"))
        Assert.Equal("CT00001", mRoom("Refdoc"))
        Assert.Equal(3500D, CDec(Scalar("Select Sumprice From Arcardroommoney Where Arcarddoc='CT00001' And Acccode='A01'")))
        ' Count and run values come back from MySQL typed, so each is converted or compared as a
        ' Long (0L, 1L).
        Assert.Equal(1, CInt(Scalar("Select Arcarddocrun From Docno")))
    End Sub

    <Fact>
    Public Sub Arcard_RefusesAContractWithoutNumberOrRoom_AndARoomOutOfUse()
        Start()
        Dim f As Frm_arcard = NewContract()
        ' With Reply set to "No", the message box that this save shows is answered No, and the
        ' contract is not written. Reply is put back to "Yes" for the steps that follow.
        Reply = "No"
        Press(f, "ToolStripSave")
        Reply = "Yes"
        ' The expected text is read from the form's own mWarningMsg field, so the assert keeps
        ' following the screen if the wording changes.
        f.TxtArcarddoc.Text = ""
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg"), LastMessage())
        ' R102 has status NUS. Leaving the room box with it gives mWarningMsg3 and empties the
        ' box, as the next two asserts check.
        Room("R102", "NUS")
        Type(f, "TxtRoomcode", "R102")
        Assert.Equal(Member(f, "mWarningMsg3"), LastMessage())
        Assert.Equal("", f.TxtRoomcode.Text)
        ' A number is now present but the room box was emptied by the refusal, so this save stops
        ' at mWarningMsg1. No header is written, and R101 stays EMP.
        f.TxtArcarddoc.Text = "CT09999"
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg1"), LastMessage())
        Assert.Equal(0L, Scalar("Select Count(*) From Arcardhead"))
        Assert.Equal("EMP", Scalar("Select Roomstatus From Roomcode Where Roomcode='R101'"))
    End Sub

    <Fact>
    Public Sub Arcard_RefusesANumberInUseAndARoomTakenMeanwhile()
        Start()
        Dim f As Frm_arcard = NewContract()
        ' A cancelled contract (status C, room R900) already holds CT00001, the number that
        ' BtnRundoc gave. The save must still refuse it with mDupMsg, so the number check does not
        ' depend on the contract's status.
        Query("Insert Into Arcardhead (Arcarddoc, Roomcode, Cardstatus) Values ('CT00001', 'R900', 'C')")
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mDupMsg"), LastMessage())
        f.TxtArcarddoc.Text = "CT00002"
        ' Another contract takes R101 behind the open card after the room was typed. The save is
        ' therefore expected to read the room's status again and refuse with mWarningMsg2, rather
        ' than rely on what the card saw earlier.
        Query("Update Roomcode Set Roomstatus='OCC', Refdoc='CT00077' Where Roomcode='R101'")
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg2"), LastMessage())
        ' The only header is the one this test inserted. The run counter stays at 0, so neither
        ' refused save advanced it.
        Assert.Equal(1L, Scalar("Select Count(*) From Arcardhead"))
        Assert.Equal(0, CInt(Scalar("Select Arcarddocrun From Docno")))
    End Sub

    <Fact>
    Public Sub Arcard_SeekDialogLoadsTheContractAndAnEditIsSaved()
        Start()
        ' Screen returns the last open card of that type, which is the one just saved.
        Press(NewContract(), "ToolStripSave")
        Dim f As Frm_arcard = Screen(Of Frm_arcard)()
        ' BtnSeek shows the seek dialog modally. WithDialog acts on it from a timer while the
        ' dialog's loop runs, searching "R101" and double-clicking the first row, which loads
        ' CT00001 into the card.
        WithDialog(Of Frm_seekarcard)(Sub() Press(f, "BtnSeek"), Sub(d) Pick(d, "R101"))
        Assert.Equal("CT00001", f.TxtArcarddoc.Text)
        ' After the load, ChkMode of the caption must give "E". The save below must then change
        ' CT00001 in place: the header count stays 1 and the room's Refdoc is unchanged.
        Assert.Equal("E", ChkMode(f.Text))
        f.TxtDocname.Text = "Som'sri"
        f.TxtDocaddr1.Text = "1 King's Road"
        f.TxtRentmoney.Value = 4000
        f.GridView.FocusedRowHandle = 0
        f.GridView.SetFocusedRowCellValue(f.GridView.Columns("Accdes"), "Room's rent")
        ' The guest name is written after BtnaddrowGuest has added a row, and the assert reads it
        ' back under CT00001.
        Press(f, "BtnaddrowGuest")
        f.GridViewGuest.SetFocusedRowCellValue(f.GridViewGuest.Columns("Arcode"), "T01")
        f.GridViewGuest.SetFocusedRowCellValue(f.GridViewGuest.Columns("Arname"), "Nok's friend")
        Press(f, "ToolStripSave")
        Assert.Equal("Som'sri", Scalar("Select Docname From Arcardhead Where Arcarddoc='CT00001'"))
        Assert.Equal("1 King's Road", Scalar("Select Docaddr1 From Arcardhead Where Arcarddoc='CT00001'"))
        Assert.Equal("Room's rent", Scalar("Select Accdes From Arcardroommoney Where Arcarddoc='CT00001'"))
        Assert.Equal("Nok's friend", Scalar("Select Arname From Arcardinroom Where Arcarddoc='CT00001'"))
        Assert.Equal(4000D, CDec(Scalar("Select Rentmoney From Arcardhead Where Arcarddoc='CT00001'")))
        Assert.Equal(1L, Scalar("Select Count(*) From Arcardhead"))
        Assert.Equal("CT00001", Scalar("Select Refdoc From Roomcode Where Roomcode='R101'"))
    End Sub

    <Fact>
    Public Sub Arcard_CancelDialogChoosesHow_RefusedWhileUnpaid_ExceptAsCancelledContract_AndFreesTheRoom()
        Start()
        Dim f As Frm_arcard = NewContract()
        Press(f, "ToolStripSave")
        ' An unpaid line (Paystatus N) is inserted directly for the contract. The plain cancel
        ' below is refused because of it.
        Query("Insert Into Arcarddetail (Arcarddoc, Items, Roomcode, Payitem, Paystatus) Values ('CT00001', 1, 'R101', '2569-01', 'N')")
        Type(f, "TxtArcarddoc", "CT00001")
        ' Messages is emptied so that the exit case proves the cancel dialog's own exit button
        ' shows no message box.
        Messages.Clear()
        WithDialog(Of Frm_chkcancelcard)(Sub() Press(f, "ToolStripDel"), Sub(d) Press(d, "ToolStripExit"))
        Assert.Empty(Messages)
        ' The dialog's delete with its default choice is refused with mWarningMsg4 while the
        ' unpaid line exists, and the status stays N.
        WithDialog(Of Frm_chkcancelcard)(Sub() Press(f, "ToolStripDel"), Sub(d) Press(d, "ToolStripDel"))
        Assert.Equal(Member(f, "mWarningMsg4"), LastMessage())
        Assert.Equal("N", Scalar("Select Cardstatus From Arcardhead"))
        ' With RadioButton3 checked, the cancel goes through despite the unpaid line. The header
        ' becomes C, and the room returns to EMP with Refdoc an empty string; the assert compares
        ' with "", so a Null there would fail.
        WithDialog(Of Frm_chkcancelcard)(Sub() Press(f, "ToolStripDel"), Sub(d)
                                           d.RadioButton3.Checked = True
                                           Press(d, "ToolStripDel")
                                       End Sub)
        Assert.Equal("C", Scalar("Select Cardstatus From Arcardhead"))
        Dim mRoom As DataRow = Query("Select * From Roomcode Where Roomcode='R101'").Rows(0)
        Assert.Equal("EMP", mRoom("Roomstatus"))
        Assert.Equal("", mRoom("Refdoc"))
        ' A cancelled contract is not saved again.
        Type(f, "TxtArcarddoc", "CT00001")
        ' Saving the reloaded cancelled contract must show no message box at all.
        Messages.Clear()
        Press(f, "ToolStripSave")
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Arcard_PermissionRowTakesAwaySaveAndCancel()
        Start()
        ' The row is for user 001, whom Start logs in. Add, edit and delete are N, so the card
        ' must open with both save and cancel disabled; open, print and design stay Y.
        Query("Insert Into Permission (Usercode, Formname, Canopen, Canadd, Canedit, Candelete, Canprint, Candesign) Values ('001', 'Frm_arcard', 'Y', 'N', 'N', 'N', 'Y', 'Y')")
        Dim f As Frm_arcard = NewContract()
        Assert.False(f.ToolStripSave.Enabled)
        Assert.False(f.ToolStripDel.Enabled)
    End Sub

    <Fact>
    Public Sub Arcard_PrintsTheCardOfTheNumberTypedAndLogsIt()
        Start()
        Press(NewContract(), "ToolStripSave")
        Dim f As Frm_arcard = Screen(Of Frm_arcard)()
        f.TxtArcarddoc.Focus()
        Type(f, "TxtArcarddoc", "CT00001")
        Messages.Clear()
        ' Printing the typed number must show no message box. The report shown is then read from
        ' StiReport.LastShown, and its first data set holds the header and money tables of
        ' CT00001.
        Press(f, "ToolStripPrint")
        Assert.Empty(Messages)
        Dim mReport As Stimulsoft.Report.StiReport = Stimulsoft.Report.StiReport.LastShown
        Assert.EndsWith("Rep_arcard.mrt", mReport.ReportFile)
        Assert.Equal("CT00001", mReport.Data(0).Tables("Arcardhead").Rows(0)("Arcarddoc"))
        Assert.Equal("A01", mReport.Data(0).Tables("Arcardroommoney").Rows(0)("Acccode"))
        ' Each print is expected to leave exactly one Programlog row with action P for that
        ' number.
        Assert.Equal(1L, Scalar("Select Count(*) From Programlog Where Formname='Frm_arcard' And Docno='CT00001' And Actions='P'"))
    End Sub

    ''' <summary>
    ''' Opens a money screen (reservation, deposit or insurance) from its toolbar button, with a cash
    ''' book, for the open contract of R101; its receipt and refund accounts are the shipped ones.
    ''' </summary>
    Private Shared Function MoneyScreen(Of T As Form)(ByVal mKind As String) As T
        ' The toolbar button name is built from the kind, so "Reserve" gives ToolsBtnReservemoney.
        ' The seeded cash book B01 is the book that the journal checks expect.
        OpenContract("CT00001", "R101")
        Query("Insert Into Bookcode (Bookcode, Bookdes, Bookname, Bookacc) Values ('B01', 'Cash', 'Cash box', '-')")
        Return Open(Of T)("ToolsBtn" & mKind & "money")
    End Function

    ''' <summary>Fills a new document of room R101 with an amount received or paid back, and saves it.</summary>
    Private Shared Sub SaveMoney(ByVal f As Form, ByVal mBox As String, ByVal mAmount As Decimal)
        ' BtnRundoc gives the screen's next number. Typing R101 and leaving the box lets the
        ' screen find the open contract.
        Press(f, "BtnRundoc")
        Type(f, "TxtRoomcode", "R101")
        ' The amount box is a CalcEdit whose name comes from the caller, for example
        ' TxtRecvreserve. Setting Value raises no leave, so its _Leave handler is called by hand
        ' before saving.
        CType(Member(f, mBox), DevExpress.XtraEditors.CalcEdit).Value = mAmount
        CallPrivate(f, mBox & "_Leave", f, EventArgs.Empty)
        Press(f, "ToolStripSave")
    End Sub

    ''' <summary>The totals that the money screens keep on the contract: received, paid back, held.</summary>
    Private Shared Function Totals(ByVal mKind As String) As String
        Dim mRow As DataRow = Query("Select * From Arcardhead Where Arcarddoc='CT00001'").Rows(0)
        ' Each of the three columns is formatted with "0", so a receipt of 2000 and a refund of
        ' 500 read "2000/500/1500": received, paid back, held.
        Return String.Join("/", {"Totalrecv" & mKind, "Totalpay" & mKind, "Total" & mKind & "money"}.Select(Function(c) CDec(mRow(c)).ToString("0")))
    End Function

    ''' <summary>mRecvacc: the shipped account of the screen's receipt pay type (14, 15 or 16).</summary>
    Private Shared Sub MoneyIsSavedOnTheContract(Of T As Form)(ByVal mKind As String, ByVal mRecvacc As String, ByVal mDocno As String)
        Start()
        Dim f As T = MoneyScreen(Of T)(mKind)
        SaveMoney(f, "TxtRecv" & mKind.ToLower, 2000)
        ' The table name uses the kind as given (Reservemoney), while box and column names use it
        ' lower-cased.
        Dim mRow As DataRow = Query("Select * From " & mKind & "money").Rows(0)
        Assert.Equal(mDocno, mRow("Docno"))
        Assert.Equal("CT00001", mRow("Arcarddoc"))
        Assert.Equal("Somchai", mRow("Docname"))
        Assert.Equal(mRecvacc, mRow("Acccode"))
        Assert.Equal(2000D, CDec(mRow("Recv" & mKind.ToLower)))
        ' The journal view row is found by Refdoc equal to the document number. Its Frmsrc must be
        ' the screen's Name, its book B01 and its Recvmoney 2000.
        Dim mAcc As DataRow = Query("Select * From View_accdata Where Refdoc=@d", "@d", mDocno).Rows(0)
        Assert.Equal(f.Name, mAcc("Frmsrc"))
        Assert.Equal("B01", mAcc("Bookcode"))
        Assert.Equal(2000D, CDec(mAcc("Recvmoney")))
        Assert.Equal("2000/0/2000", Totals(mKind.ToLower))
    End Sub

    ''' <summary>A refund is found again through the seek dialog, edited, then deleted; the contract's
    ''' totals follow. mPayacc: the shipped account of the screen's refund pay type (21, 22 or 23).</summary>
    Private Shared Sub RefundIsEditedAndDeleted(Of T As Form, TSeek As Form)(ByVal mKind As String, ByVal mPayacc As String)
        Start()
        Dim f As T = MoneyScreen(Of T)(mKind)
        SaveMoney(f, "TxtRecv" & mKind.ToLower, 2000)
        ' The second SaveMoney presses BtnRundoc again, so the refund takes the next number,
        ' ending in 00002, which is what the seek searches for below.
        SaveMoney(f, "TxtPay" & mKind.ToLower, 500)
        Assert.Equal("2000/500/1500", Totals(mKind.ToLower))
        WithDialog(Of TSeek)(Sub() Press(f, "BtnSeek"), Sub(d)
                               ' RadioButton5 is checked before the dialog searches for "00002",
                               ' the tail of the refund's number.
                               CType(Member(d, "RadioButton5"), RadioButton).Checked = True
                               Pick(d, "00002")
                           End Sub)
        Assert.Equal(mPayacc, CType(Member(f, "LbAcccode"), Control).Text)
        ' The 500 refund becomes 700. The totals move to 2000/700/1300, and there is still only
        ' one journal with Paymoney 700, so the edit replaced the journal rather than adding one.
        CType(Member(f, "TxtPay" & mKind.ToLower), DevExpress.XtraEditors.CalcEdit).Value = 700
        Press(f, "ToolStripSave")
        Assert.Equal("2000/700/1300", Totals(mKind.ToLower))
        Assert.Equal(1L, Scalar("Select Count(*) From View_accdata Where Paymoney=700"))
        ' The refund's number is looked up as the row with a positive paid amount and typed in to
        ' load it. Deleting it removes the row and restores 2000/0/2000, while its journal header
        ' stays with Accstatus C.
        Type(f, "TxtDocno", CStr(Scalar("Select Docno From " & mKind & "money Where Pay" & mKind & ">0")))
        Press(f, "ToolStripDel")
        Assert.Equal("2000/0/2000", Totals(mKind.ToLower))
        Assert.Equal(1L, Scalar("Select Count(*) From " & mKind & "money"))
        Assert.Equal("C", Scalar("Select Accstatus From Accdatahead Where Totalpaymoney=700"))
    End Sub

    ''' <summary>A refund that a rent receipt wrote (no journal of its own) is edited after a cash book is picked.</summary>
    Private Shared Sub RefundOfARentReceiptIsEdited(Of T As Form)(ByVal mKind As String)
        Start()
        Dim f As T = MoneyScreen(Of T)(mKind)
        SaveMoney(f, "TxtRecv" & mKind.ToLower, 2000)
        ' The refund row is written directly with Refdoc RE00001 and no journal of its own. The
        ' columns not listed take their table defaults.
        Query("Insert Into " & mKind & "money (Docno, Refdoc, Days, Times, Roomcode, Arcarddoc, Pay" & mKind & ") Values ('X00002', 'RE00001', CurDate(), '10:00', 'R101', 'CT00001', 500)")
        Type(f, "TxtDocno", "X00002")
        ' BtnAddbook opens the book seek dialog. Picking "Cash" selects B01 before the edit is
        ' saved.
        WithDialog(Of Frm_seekbookcode)(Sub() Press(f, "BtnAddbook"), Sub(d) Pick(d, "Cash"))
        CType(Member(f, "TxtPay" & mKind.ToLower), DevExpress.XtraEditors.CalcEdit).Value = 700
        Press(f, "ToolStripSave")
        Assert.Equal("2000/700/1300", Totals(mKind.ToLower))
        ' The edit must not write a journal header with an empty Docno.
        Assert.Equal(0L, Scalar("Select Count(*) From Accdatahead Where Docno=''"))
    End Sub

    ''' <summary>A document without a cash book, without a number, or with a number in use is refused.</summary>
    Private Shared Sub MoneyRefusals(Of T As Form)(ByVal mKind As String, ByVal mDocno As String)
        Start()
        OpenContract("CT00001", "R101")
        ' Unlike MoneyScreen, no Bookcode row exists yet, so the first save stops at mWarningMsg6.
        Dim f As T = Open(Of T)("ToolsBtn" & mKind & "money")
        SaveMoney(f, "TxtRecv" & mKind.ToLower, 2000)
        Assert.Equal(Member(f, "mWarningMsg6"), LastMessage())
        Query("Insert Into Bookcode (Bookcode, Bookdes, Bookname, Bookacc) Values ('B01', 'Cash', 'Cash box', '-')")
        ' ToolStripClear empties the screen, number included, so the next save stops at
        ' mWarningMsg.
        Press(f, "ToolStripClear")
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg"), LastMessage())
        ' A row on another room already holds the number that BtnRundoc is expected to give. The
        ' next save must then stop at mDupMsg, leaving that single row and no journal header.
        Query("Insert Into " & mKind & "money (Docno, Roomcode) Values (@d, 'R900')", "@d", mDocno)
        SaveMoney(f, "TxtRecv" & mKind.ToLower, 2000)
        Assert.Equal(Member(f, "mDupMsg"), LastMessage())
        Assert.Equal(1L, Scalar("Select Count(*) From " & mKind & "money"))
        Assert.Equal(0L, Scalar("Select Count(*) From Accdatahead"))
    End Sub

    <Fact>
    Public Sub Reservemoney_IsSavedOnTheContract()
        ' Each kind passes the receipt account and first number it expects: reservation 4004 and
        ' RS00001, deposit 4006 and DP00001, insurance 4005 and IS00001.
        MoneyIsSavedOnTheContract(Of Frm_reservemoney)("Reserve", "4004", "RS00001")
    End Sub

    <Fact>
    Public Sub Reservemoney_RefundIsEditedAndDeleted()
        ' Refund accounts differ by kind: reservation 5001, deposit 5003, insurance 5002. Each
        ' kind also names its own seek dialog type.
        RefundIsEditedAndDeleted(Of Frm_reservemoney, Frm_seekreservemoney)("Reserve", "5001")
    End Sub

    <Fact>
    Public Sub Reservemoney_RefundOfARentReceiptIsEdited()
        RefundOfARentReceiptIsEdited(Of Frm_reservemoney)("Reserve")
    End Sub

    <Fact>
    Public Sub Reservemoney_RefusesNoBookNoNumberAndANumberInUse()
        MoneyRefusals(Of Frm_reservemoney)("Reserve", "RS00001")
    End Sub

    <Fact>
    Public Sub Depositmoney_IsSavedOnTheContract()
        MoneyIsSavedOnTheContract(Of Frm_depositmoney)("Deposit", "4006", "DP00001")
    End Sub

    <Fact>
    Public Sub Depositmoney_RefundIsEditedAndDeleted()
        RefundIsEditedAndDeleted(Of Frm_depositmoney, Frm_seekdepositmoney)("Deposit", "5003")
    End Sub

    <Fact>
    Public Sub Depositmoney_RefundOfARentReceiptIsEdited()
        RefundOfARentReceiptIsEdited(Of Frm_depositmoney)("Deposit")
    End Sub

    <Fact>
    Public Sub Depositmoney_RefusesNoBookNoNumberAndANumberInUse()
        MoneyRefusals(Of Frm_depositmoney)("Deposit", "DP00001")
    End Sub

    <Fact>
    Public Sub Insuremoney_IsSavedOnTheContract()
        MoneyIsSavedOnTheContract(Of Frm_insuremoney)("Insure", "4005", "IS00001")
    End Sub

    <Fact>
    Public Sub Insuremoney_RefundIsEditedAndDeleted()
        RefundIsEditedAndDeleted(Of Frm_insuremoney, Frm_seekinsuremoney)("Insure", "5002")
    End Sub

    <Fact>
    Public Sub Insuremoney_RefundOfARentReceiptIsEdited()
        RefundOfARentReceiptIsEdited(Of Frm_insuremoney)("Insure")
    End Sub

    <Fact>
    Public Sub Insuremoney_RefusesNoBookNoNumberAndANumberInUse()
        MoneyRefusals(Of Frm_insuremoney)("Insure", "IS00001")
    End Sub

    ''' <summary>Opens the room transfer screen with the contract of R101 as source and mTarget as target.</summary>
    Private Shared Function Transfer(ByVal mTarget As String) As Frm_transferroom
        Dim f As Frm_transferroom = Open(Of Frm_transferroom)("ToolsBtnTransferroom")
        ' The source room is typed first. Leaving it fills the contract number, which the transfer
        ' test reads back.
        Type(f, "TxtRoomcodesr", "R101")
        Type(f, "TxtRoomcodetr", mTarget)
        Return f
    End Function

    <Fact>
    Public Sub Transferroom_MovesTheTenantAndTheContractToTheNewRoom()
        Start()
        OpenContract("CT00001", "R101")
        ' R102 costs 4200, unlike R101, so a header rent of 4200 after the move shows that the new
        ' room's price was taken.
        Room("R102", "EMP", "", 4200)
        ' A guest row and a reservation row are linked to R101, and the transfer must move both to
        ' R102 along with the header.
        Query("Insert Into Arcardinroom (Arcarddoc, Roomcode, Items, Arcode) Values ('CT00001', 'R101', 1, 'T01')")
        Query("Insert Into Reservemoney (Docno, Roomcode, Arcarddoc, Recvreserve) Values ('RS00001', 'R101', 'CT00001', 2000)")
        Dim f As Frm_transferroom = Transfer("R102")
        Assert.Equal("CT00001", f.TxtArcarddoc.Text)
        Press(f, "ToolStripSave")
        Dim mHead As DataRow = Query("Select * From Arcardhead Where Arcarddoc='CT00001'").Rows(0)
        Assert.Equal("R102", mHead("Roomcode"))
        Assert.Equal("Room R102", mHead("Roomname"))
        Assert.Equal(4200D, CDec(mHead("Rentmoney")))
        ' Concat joins status and Refdoc, so "EMP/" means R101 is empty with an empty Refdoc.
        Assert.Equal("EMP/", Scalar("Select Concat(Roomstatus, '/', Refdoc) From Roomcode Where Roomcode='R101'"))
        Assert.Equal("OCC/CT00001", Scalar("Select Concat(Roomstatus, '/', Refdoc) From Roomcode Where Roomcode='R102'"))
        Assert.Equal("R102", Scalar("Select Roomcode From Arcardinroom"))
        Assert.Equal("R102", Scalar("Select Roomcode From Reservemoney"))
    End Sub

    <Fact>
    Public Sub Transferroom_RefusesATakenRoomANoContractRoomAndAnUnpaidContract()
        Start()
        OpenContract("CT00001", "R101")
        OpenContract("CT00002", "R102")
        Room("R103", "EMP")
        Room("R104", "EMP")
        ' The target R102 is held by CT00002, so the save stops at mWarningMsg2.
        Dim f As Frm_transferroom = Transfer("R102")
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg2"), LastMessage())
        ' R104 has no contract, so leaving the source box empties the contract number. A save
        ' toward R103 then stops at mWarningMsg.
        Type(f, "TxtRoomcodesr", "R104")
        Assert.Equal("", f.TxtArcarddoc.Text)
        Type(f, "TxtRoomcodetr", "R103")
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg"), LastMessage())
        ' With an unpaid line on CT00001, the transfer from R101 is refused with mWarningMsg3. The
        ' header stays on R101 and R103 stays EMP.
        Query("Insert Into Arcarddetail (Arcarddoc, Items, Roomcode, Payitem, Paystatus) Values ('CT00001', 1, 'R101', '2569-01', 'N')")
        Type(f, "TxtRoomcodesr", "R101")
        Press(f, "ToolStripSave")
        Assert.Equal(Member(f, "mWarningMsg3"), LastMessage())
        Assert.Equal("R101", Scalar("Select Roomcode From Arcardhead Where Arcarddoc='CT00001'"))
        Assert.Equal("EMP", Scalar("Select Roomstatus From Roomcode Where Roomcode='R103'"))
    End Sub
End Class
