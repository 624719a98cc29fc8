Imports Stimulsoft.Report

''' <summary>
''' Jobs 37-43: rent receipts (Frm_billing), other receipts (Frm_billingother), other payments
''' (Frm_pay), daily account entries (Frm_accdata), room maintenance (Frm_maintainroom),
''' complaints (Frm_arcomplain) and the dashboard (Frm_showanalysis).
''' </summary>
Public Class ReceiptTests

#Region "Rows the screens need first, and their search dialogs"
    ''' <summary>The cash book and the account codes (Frm_bookcode / Frm_acccode rows): laundry (other
    ''' receipts, Paytype 10) and common electricity (payments, Acctype 2 Paytype 20). Rent receipts
    ''' use the shipped accounts: rent 4001, water 4002 and reserve money paid back 5001 (Paytype 21).</summary>
    Private Shared Sub Accounts()
        ' B01 is the only book, so each search of books lists it as row 0.
        Query("Insert Into Bookcode (Bookcode,Bookdes,Bookname,Bookacc) Values ('B01','เงินสด','Cash','-')")
        ' Paymoney is the unit price that the grids fill in. Two laundry charges give 2 × 500 =
        ' 1000, and three months of electricity give 3 × 300 = 900.
        Query("Insert Into Acccode (Acccode,Accdes,Acctype,Paytype,Usecount,Paymoney,Taxcalc) Values " &
              "('4100','ค่าซักรีด','1','10','ครั้ง',500,'Y'),('5100','ค่าไฟส่วนกลาง','2','20','เดือน',300,'Y')")
    End Sub

    ''' <summary>Contract CT00001 of room A101 (Frm_arcard), taxed apart at 7%.</summary>
    Private Shared Sub Contract()
        ' Taxtype '2' with rate 7 is the case that the other receipt totals as 1000 + 70 = 1070.
        Query("Insert Into Arcardhead (Arcarddoc,Roomcode,Doccode,Doctitle,Docname,Cardstatus,Taxtype,Taxrate) Values ('CT00001','A101','AR00001','นาย','สมชาย','N','2',7)")
    End Sub

    ''' <summary>Contract CT00001 of room A101 (Frm_arcard) and its processed invoice IV00001 for the
    ''' period (Frm_calccard): rent 3000 and 10 units of water at 21, no tax.</summary>
    Private Shared Sub Invoice(ByVal mPayitem As String)
        Contract()
        ' Payitem ties the contract line, the invoice head and its details to one month.
        ' Totalremain is 3000 rent + 10 × 21 water = 3210.
        Query("Insert Into Arcarddetail (Arcarddoc,Items,Roomcode,Payitem,Calccarddoc,Paystatus,Totalall,Totalremain) Values ('CT00001',1,'A101',@p,'IV00001','N',3210,3210)", "@p", mPayitem)
        Query("Insert Into Calccardhead (Docno,Days,Payitem,Dateline,Roomcode,Arcarddoc,Doccode,Doctitle,Docname,Taxtype,Taxrate,Totalamount,Totalall,Calccardstatus) " &
              "Values ('IV00001',CurDate(),@p,CurDate(),'A101','CT00001','AR00001','นาย','สมชาย','3',7,3210,3210,'N')", "@p", mPayitem)
        Query("Insert Into Calccarddetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Quan,Price,Sumprice,Amount) Values " &
              "('IV00001',@p,1,'4001','ค่าเช่า-ส่วนกลาง','1','11','Y',1,3000,3000,3000),('IV00001',@p,2,'4002','ค่าน้ำ','1','12','Y',10,21,210,210)", "@p", mPayitem)
    End Sub

    ''' <summary>Rent receipt screen with the invoice of room A101 called up and numbered, as the user
    ''' fills it: run numbers, then the room code.</summary>
    Private Shared Function BillingForInvoice() As Frm_billing
        Accounts()
        Dim f As Frm_billing = Open(Of Frm_billing)("ToolsBtnBilling")
        ' The month is built from the screen's year and month boxes, so the invoice falls in the
        ' month the screen starts on.
        Invoice(f.TxtYear.Text & "-" & f.ComboMonth.Text)
        ' The two run buttons number the receipt RE00001 and its tax document TM00001, as the
        ' saved row shows.
        Press(f, "BtnRundoc")
        Press(f, "BtnRuntaxdoc")
        f.TxtRoomcode.Text = "A101"
        ' Leaving the room box looks up the room's open invoice for the chosen month and fills
        ' TxtRefdoctrans with IV00001.
        CallPrivate(f, "TxtRoomcode_Leave", f, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>Types a document number and leaves the box, which loads that document.</summary>
    Private Shared Sub Recall(ByVal mScreen As Form, ByVal mDocno As String)
        ' Member returns the control untyped, hence the cast to TextBox.
        CType(Member(mScreen, "TxtDocno"), TextBox).Text = mDocno
        CallPrivate(mScreen, "TxtDocno_Leave", mScreen, EventArgs.Empty)
    End Sub

    ''' <summary>Double-clicks a row of a search dialog's grid; returns how many rows it listed.</summary>
    Private Shared Function Pick(ByVal mSeek As Form, ByVal mRow As Integer) As Integer
        Dim mGrid As DevExpress.XtraGrid.Views.Grid.GridView = Member(mSeek, "GridView")
        ' The row count is read before the double-click, which loads the row into the calling
        ' screen.
        Dim mCount As Integer = mGrid.RowCount
        mGrid.FocusedRowHandle = mRow
        ' The private handler is called with the grid view as sender, as the grid would raise it.
        CallPrivate(mSeek, "GridView_DoubleClick", mGrid, EventArgs.Empty)
        Return mCount
    End Function

#End Region

#Region "Job 37: rent receipts"
    <Fact>
    Public Sub Billing_ReceiptForAnInvoice_SavesTotalsAndPrintsTheAmountInWords()
        Start()
        Dim f As Frm_billing = BillingForInvoice()
        Assert.Equal("IV00001", f.TxtRefdoctrans.Text)
        Press(f, "ToolStripSave")

        Dim h As DataRow = Query("Select * From Billinghead").Rows(0)
        ' The receipt keeps the invoice, the contract and the tax-document number, with status N.
        Assert.Equal({"RE00001", "IV00001", "CT00001", "TM00001", "N"}, {h("Docno"), h("Refdoctrans"), h("Arcarddoc"), h("Taxdoc"), h("Billingstatus")})
        Assert.Equal(3210D, CDec(h("Totalall")))
        ' Count(*) comes back as Long, hence 2L; the run-number column is compared as Integer.
        Assert.Equal(2L, Scalar("Select Count(*) From Billingdetail Where Docno='RE00001'"))
        ' The invoiced contract line is marked paid, with this receipt as its payment document.
        Assert.Equal("RE00001", Scalar("Select Paydoc From Arcarddetail Where Paystatus='Y'"))
        ' The receipt also books an account entry in B01 for the full 3210 it took in.
        Assert.Equal(3210D, CDec(Scalar("Select Totalrecvmoney From Accdatahead Where Refdoc='RE00001' And Frmsrc='Frm_billing' And Bookcode='B01'")))
        Assert.Equal(1, Scalar("Select Billingdocrun From Docno"))

        ' Found again through the search dialog, then printed.
        Dim mListed As Integer
        WithDialog(Of Frm_seekbilling)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        Assert.Equal(1, mListed)
        Assert.Equal("RE00001", f.TxtDocno.Text)
        Press(f, "ToolStripPrint")
        ' The report that Print showed last is the one checked here.
        Dim r As StiReport = StiReport.LastShown
        Assert.EndsWith("Rep_billingtemp.mrt", r.ReportFile)
        Assert.Equal("สามพันสองร้อยสิบบาทถ้วน", r("Thaibaht"))
        ' The report data holds one row per receipt line: rent and water.
        Assert.Equal(2, r.Data(0).Tables("View_billing").Rows.Count)
        ' The preview is closed, so no window is left open for the next test.
        r.Window.Close()
    End Sub

    <Fact>
    Public Sub Billing_RemainingReserveIsTakenOffTheReceiptAndKeptOnEdit()
        Start()
        ' Reserve money of 1000 taken for the contract earlier (Frm_reservemoney).
        Query("Insert Into Reservemoney (Docno,Refdoc,Days,Roomcode,Arcarddoc,Recvreserve,Payreserve) Values ('RS00001','',CurDate(),'A101','CT00001',1000,0)")
        ' The reserve run is set to 1, so the reserve payback saved with the receipt is numbered
        ' RS00002.
        Query("Update Docno Set Reservedocrun=1")
        Dim f As Frm_billing = BillingForInvoice()
        Assert.Equal(1000D, CDec(f.TxtTotalreserve.Value))
        ' The remaining reserve is taken off the invoice: 3210 − 1000 = 2210.
        Assert.Equal(2210D, CDec(f.TxtTotalall.Value))
        Press(f, "ToolStripSave")

        Assert.Equal(2210D, CDec(Scalar("Select Totalall From Billinghead Where Docno='RE00001'")))
        ' Saving writes a reserve row that pays the 1000 back on account 5001 and refers to the
        ' receipt.
        Dim r As DataRow = Query("Select * From Reservemoney Where Refdoc='RE00001'").Rows(0)
        Assert.Equal({"RS00002", "5001"}, {r("Docno"), r("Acccode")})
        Assert.Equal(1000D, CDec(r("Payreserve")))
        ' The contract's reserve left is 0, while its line counts the full 3210 as paid, the cash
        ' part and the reserve together.
        Assert.Equal(0D, CDec(Scalar("Select Totalreservemoney From Arcardhead Where Arcarddoc='CT00001'")))
        Assert.Equal(3210D, CDec(Scalar("Select Totalpaymoney From Arcarddetail Where Arcarddoc='CT00001'")))

        ' Saved again in Edit mode: the reserve receipt keeps its own number.
        Recall(f, "RE00001")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
        ' Saving the edit reuses RS00002 and does not number a second payback.
        Assert.Equal("RS00002", Scalar("Select Docno From Reservemoney Where Refdoc='RE00001'"))
        ' The reserve paid back stays 1000, not 2000, after the second save.
        Assert.Equal(1000D, CDec(Scalar("Select Totalpayreserve From Arcardhead Where Arcarddoc='CT00001'")))
    End Sub

    <Fact>
    Public Sub Billing_RefusesIncompleteRepeatedOrAlreadyPaidReceipts()
        Start()
        Accounts()
        Dim f As Frm_billing = Open(Of Frm_billing)("ToolsBtnBilling")
        Invoice(f.TxtYear.Text & "-" & f.ComboMonth.Text)
        Press(f, "ToolStripSave")
        ' Nothing numbered gives the first warning. Each later save fills one more item, so each
        ' message belongs to the next missing one.
        Assert.Equal(Msg(f, "mWarningMsg"), LastMessage())
        f.TxtDocno.Text = "RE00001"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg6"), LastMessage())
        f.TxtTaxdoc.Text = "TM00001"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg5"), LastMessage())
        ' With the cash book gone, even a fully numbered receipt is refused, and no head row is
        ' written.
        Query("Delete From Bookcode")
        Press(f, "ToolStripClear")
        f.TxtDocno.Text = "RE00001"
        f.TxtTaxdoc.Text = "TM00001"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg8"), LastMessage())
        Assert.Equal(0L, Scalar("Select Count(*) From Billinghead"))
        f.Close()

        ' Another workstation saves receipt RE00001 for the month while this one has the invoice up.
        Dim g As Frm_billing = BillingForInvoice()
        ' Refdoctype '1' marks the row as a rent receipt for the same month as the one on screen.
        Query("Insert Into Billinghead (Docno,Refdoctype,Roomcode,Arcarddoc,Payitem,Billingstatus) Values ('RE00001','1','A101','CT00001',@p,'N')", "@p", g.TxtYear.Text & "-" & g.ComboMonth.Text)
        Press(g, "ToolStripSave")
        Assert.Equal(Msg(g, "mDupMsg"), LastMessage())
        g.TxtDocno.Text = "RE00002"
        Press(g, "ToolStripSave")
        ' With a new number, the month already holds RE00001, and the message names that receipt
        ' in parentheses.
        Assert.Equal(Msg(g, "mWarningMsg3") & " (RE00001)", LastMessage())
        CallPrivate(g, "TxtRoomcode_Leave", g, EventArgs.Empty)
        Assert.Equal(Msg(g, "mWarningMsg3") & " (RE00001)", LastMessage())
        ' Leaving the room box repeats the warning and leaves the invoice reference empty.
        Assert.Equal("", g.TxtRefdoctrans.Text)
        Assert.Equal(1L, Scalar("Select Count(*) From Billinghead"))
        g.Close()

        ' A user whose permission row forbids adding and editing: no Save button, and F2 does nothing.
        Query("Insert Into Permission (Usercode,Formname,Canopen,Canadd,Canedit,Candelete,Canprint,Candesign) Values ('001','Frm_billing','Y','N','N','Y','Y','Y')")
        Dim p As Frm_billing = Open(Of Frm_billing)("ToolsBtnBilling")
        Assert.False(p.ToolStripSave.Enabled)
        p.TxtDocno.Text = "RE00002"
        Messages.Clear()
        CallPrivate(p, "Frm_billing_KeyDown", p, New KeyEventArgs(Keys.F2))
        ' F2 raises no message, not even a warning, for this user.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub Billing_CancellingAReceiptReopensTheInvoicedMonth()
        Start()
        Dim f As Frm_billing = BillingForInvoice()
        Press(f, "ToolStripSave")
        Recall(f, "RE00001")
        Press(f, "ToolStripDel")
        Assert.Equal(Msg(f, "mDeleteMsg"), LastMessage())

        ' Delete cancels the receipt and keeps its row, with Billingstatus 'C'; its account entry
        ' is cancelled the same way.
        Assert.Equal("C", Scalar("Select Billingstatus From Billinghead Where Docno='RE00001'"))
        Assert.Equal("C", Scalar("Select Accstatus From Accdatahead Where Refdoc='RE00001'"))
        Dim d As DataRow = Query("Select * From Arcarddetail Where Arcarddoc='CT00001'").Rows(0)
        ' The contract line goes back to unpaid, with no payment document and the full 3210
        ' remaining.
        Assert.Equal({"N", ""}, {d("Paystatus"), d("Paydoc")})
        Assert.Equal(3210D, CDec(d("Totalremain")))

        ' The cancelled receipt can neither be saved nor printed again, and the month can be received anew.
        Recall(f, "RE00001")
        Assert.Equal("เอกสารถูกยกเลิก", f.LbStatus.Text)
        ' The last report is kept so that Assert.Same can show that Print produced no new one.
        Dim mShown As StiReport = StiReport.LastShown
        Messages.Clear()
        Press(f, "ToolStripSave")
        Press(f, "ToolStripPrint")
        Assert.Empty(Messages)
        Assert.Same(mShown, StiReport.LastShown)
        Press(f, "ToolStripClear")
        f.TxtRoomcode.Text = "A101"
        CallPrivate(f, "TxtRoomcode_Leave", f, EventArgs.Empty)
        ' After Clear, the room lookup finds IV00001 again because the month is no longer paid.
        Assert.Equal("IV00001", f.TxtRefdoctrans.Text)
    End Sub
#End Region

#Region "Job 38: other receipts"
    ''' <summary>Other receipt screen numbered, with contract CT00001 called up by its room and a
    ''' line of two laundry charges typed into the grid.</summary>
    Private Shared Function OtherReceipt() As Frm_billingother
        Accounts()
        Contract()
        Dim f As Frm_billingother = Open(Of Frm_billingother)("ToolsBtnBillingother")
        Press(f, "BtnRundoc")
        Press(f, "BtnRuntaxdoc")
        f.TxtRoomcode.Text = "A101"
        CallPrivate(f, "TxtRoomcode_Leave", f, EventArgs.Empty)
        ' The first grid row gets account 4100 and quantity 2; the price 500 comes from the
        ' account.
        f.GridView.FocusedRowHandle = 0
        f.GridView.SetFocusedRowCellValue("Acccode", "4100")
        f.GridView.SetFocusedRowCellValue("Quan", 2)
        Return f
    End Function

    <Fact>
    Public Sub OtherReceipt_ChargesTheLinesWithTaxAndPrints()
        Start()
        Dim f As Frm_billingother = OtherReceipt()
        ' Leaving the room box finds the room's contract.
        Assert.Equal("CT00001", f.TxtArcarddoc.Text)
        Press(f, "ToolStripSave")

        Dim h As DataRow = Query("Select * From Billinghead").Rows(0)
        ' Other receipts have Refdoctype '2' and a TX tax-document number, where rent receipts
        ' have '1' and TM.
        Assert.Equal({"RE00001", "2", "TX00001", "CT00001", "N"}, {h("Docno"), h("Refdoctype"), h("Taxdoc"), h("Arcarddoc"), h("Billingstatus")})
        ' Tax is added on top: 1000 × 7% = 70, so the total is 1070.
        Assert.Equal({1000D, 70D, 1070D}, {CDec(h("Totaltrade")), CDec(h("Totaltax")), CDec(h("Totalall"))})
        Assert.Equal(1000D, CDec(Scalar("Select Sumprice From Billingdetail Where Docno='RE00001' And Acccode='4100'")))
        ' The account entry takes in the total with tax, 1070.
        Assert.Equal(1070D, CDec(Scalar("Select Totalrecvmoney From Accdatahead Where Refdoc='RE00001' And Frmsrc='Frm_billingother'")))

        Dim mListed As Integer
        WithDialog(Of Frm_seekbillingother)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        Assert.Equal(1, mListed)
        Assert.Equal(1070D, CDec(f.TxtTotalall.Value))
        Press(f, "ToolStripPrint")
        Dim r As StiReport = StiReport.LastShown
        Assert.EndsWith("Rep_billingtaxother.mrt", r.ReportFile)
        Assert.Equal("หนึ่งพันเจ็ดสิบบาทถ้วน", r("Thaibaht"))
        r.Window.Close()
    End Sub

    <Fact>
    Public Sub OtherReceipt_RefusesEmptyOrRepeatedOnesKeepsThePeriodOnEditAndCancels()
        Start()
        Dim f As Frm_billingother = OtherReceipt()
        ' An empty account code makes the grid line count as missing, and the save is refused.
        f.GridView.SetFocusedRowCellValue("Acccode", "")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg5"), LastMessage())
        ' A month other than the current one and below 10, which the screen writes as "03".
        Dim mMonth As Integer = If(Date.Now.Month = 3, 4, 3)
        ' The test relies on index mMonth − 1 being that month, and the saved Payitem ends with
        ' "-0" and the month.
        f.ComboMonth.SelectedIndex = mMonth - 1
        f.GridView.SetFocusedRowCellValue("Acccode", "4100")
        Press(f, "ToolStripSave")
        Dim mPayitem As String = CStr(Scalar("Select Payitem From Billinghead Where Docno='RE00001'"))
        Assert.EndsWith("-0" & mMonth, mPayitem)

        ' The run is reset to 0, so BtnRundoc hands out RE00001 again and the save meets a
        ' duplicate.
        Query("Update Docno Set Billingdocrun=0")
        Press(f, "BtnRundoc")
        Press(f, "BtnRuntaxdoc")
        f.GridView.SetFocusedRowCellValue("Acccode", "4100")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())

        ' Recalled and saved again: the receipt stays in its month and keeps a comment with an apostrophe.
        Recall(f, "RE00001")
        ' An apostrophe in the comment checks that the value is stored and read back unchanged.
        f.TxtComments.Text = "Tenant's deposit"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
        Assert.Equal(mPayitem, Scalar("Select Payitem From Billinghead Where Docno='RE00001'"))
        Assert.Equal("Tenant's deposit", Scalar("Select Comments From Billinghead Where Docno='RE00001'"))

        Recall(f, "RE00001")
        Press(f, "ToolStripDel")
        Assert.Equal("C", Scalar("Select Billingstatus From Billinghead Where Docno='RE00001'"))
        Assert.Equal("C", Scalar("Select Accstatus From Accdatahead Where Refdoc='RE00001'"))
        Recall(f, "RE00001")
        Assert.Equal("เอกสารถูกยกเลิก", f.LbStatus.Text)
        Messages.Clear()
        ' On a cancelled receipt, neither Save nor Delete raises a message.
        Press(f, "ToolStripSave")
        Press(f, "ToolStripDel")
        Assert.Empty(Messages)
    End Sub
#End Region

#Region "Job 39: other payments"
    ''' <summary>Payment screen numbered, paying a supplier three months of common electricity.</summary>
    Private Shared Function Payment() As Frm_pay
        Accounts()
        Dim f As Frm_pay = Open(Of Frm_pay)("ToolsBtnPay")
        Press(f, "BtnRundoc")
        ' Doc type index 0 is stored as Doctype "1".
        f.ComboDoctype.SelectedIndex = 0
        f.TxtDocname.Text = "การไฟฟ้า"
        f.GridView.FocusedRowHandle = 0
        f.GridView.SetFocusedRowCellValue("Acccode", "5100")
        ' 3 × 300 = 900 for the one line.
        f.GridView.SetFocusedRowCellValue("Quan", 3)
        Return f
    End Function

    <Fact>
    Public Sub OtherPayment_PaysOutTheLinesAndPrints()
        Start()
        Dim f As Frm_pay = Payment()
        Press(f, "ToolStripSave")

        Dim h As DataRow = Query("Select * From Payhead").Rows(0)
        Assert.Equal({"PY00001", "1", "1", "การไฟฟ้า", "N"}, {h("Docno"), h("Doctype"), h("Taxtype"), h("Docname"), h("Billingstatus")})
        ' Taxtype "1" takes the tax out of the 900: 900 / 1.07 = 841.12 trade, and the 58.88 left
        ' over is the tax.
        Assert.Equal({841.12D, 58.88D, 900D}, {CDec(h("Totaltrade")), CDec(h("Totaltax")), CDec(h("Totalall"))})
        Assert.Equal(900D, CDec(Scalar("Select Sumprice From Paydetail Where Docno='PY00001' And Acccode='5100'")))
        Dim a As DataRow = Query("Select * From Accdatahead Where Refdoc='PY00001' And Frmsrc='Frm_pay'").Rows(0)
        ' A payment books the 900 as paid out, with nothing received.
        Assert.Equal({0D, 900D}, {CDec(a("Totalrecvmoney")), CDec(a("Totalpaymoney"))})
        Assert.Equal(1, Scalar("Select Paydocrun From Docno"))

        Dim mListed As Integer
        WithDialog(Of Frm_seekpay)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        Assert.Equal(1, mListed)
        Assert.Equal("PY00001", f.TxtDocno.Text)
        Press(f, "ToolStripPrint")
        Dim r As StiReport = StiReport.LastShown
        Assert.Equal("เก้าร้อยบาทถ้วน", r("Thaibaht"))
        Assert.Equal(1, r.Data(0).Tables("View_pay").Rows.Count)
        r.Window.Close()
    End Sub

    <Fact>
    Public Sub OtherPayment_RefusesEmptyOrRepeatedOnesKeepsCreditOnEditAndCancels()
        Start()
        Accounts()
        Dim f As Frm_pay = Open(Of Frm_pay)("ToolsBtnPay")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg"), LastMessage())
        Press(f, "BtnRundoc")
        ' The payment is numbered, but nothing else on the screen is filled in, so it is still
        ' refused.
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg6"), LastMessage())
        f.Close()

        f = Payment()
        ' Sale type index 1 is stored as Saletype "2", the credit case.
        f.ComboSaletype.SelectedIndex = 1
        Press(f, "ToolStripSave")
        Assert.Equal("2", Scalar("Select Saletype From Payhead Where Docno='PY00001'"))
        ' The run is reset so that the next number repeats PY00001.
        Query("Update Docno Set Paydocrun=0")
        Press(f, "BtnRundoc")
        f.GridView.SetFocusedRowCellValue("Acccode", "5100")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())

        ' Recalled and saved again: the payment stays on credit.
        Recall(f, "PY00001")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
        Assert.Equal("2", Scalar("Select Saletype From Payhead Where Docno='PY00001'"))

        Recall(f, "PY00001")
        Press(f, "ToolStripDel")
        Assert.Equal("C", Scalar("Select Billingstatus From Payhead Where Docno='PY00001'"))
        Assert.Equal("C", Scalar("Select Accstatus From Accdatahead Where Refdoc='PY00001'"))
        Recall(f, "PY00001")
        ' A cancelled payment is not loaded; recalling it empties the number box.
        Assert.Equal("", f.TxtDocno.Text)
    End Sub
#End Region

#Region "Job 40: daily account entries"
    ''' <summary>Account entry screen numbered, the cash book chosen in its search dialog, and a
    ''' received line (laundry 500) and a paid line (electricity 300) typed into the grid.</summary>
    Private Shared Function AccountEntry() As Frm_accdata
        Accounts()
        Dim f As Frm_accdata = Open(Of Frm_accdata)("ToolsBtnAccdata")
        Press(f, "BtnRundoc")
        ' The search lists only B01, so row 0 chooses the cash book.
        WithDialog(Of Frm_seekbookcode)(Sub() Press(f, "BtnBookcode"), Sub(s) Pick(s, 0))
        f.GridView.FocusedRowHandle = 0
        f.GridView.SetFocusedRowCellValue("Acccode", "4100")
        f.GridView.FocusedRowHandle = 1
        ' Account 4100 (Acctype 1) fills the received column with 500, and 5100 (Acctype 2) fills
        ' the paid column with 300.
        f.GridView.SetFocusedRowCellValue("Acccode", "5100")
        Return f
    End Function

    <Fact>
    Public Sub AccountEntry_BooksReceivedAndPaidLinesAndPrints()
        Start()
        Dim f As Frm_accdata = AccountEntry()
        Assert.Equal("เงินสด", f.TxtBookdes.Text)
        ' A backslash in the reference checks that it is stored literally and comes back as typed.
        f.TxtRefdoc.Text = "INV\01"
        Press(f, "ToolStripSave")

        Dim h As DataRow = Query("Select * From Accdatahead").Rows(0)
        Assert.Equal({"AC00001", "B01", "Frm_accdata", "N", "INV\01"}, {h("Docno"), h("Bookcode"), h("Frmsrc"), h("Accstatus"), h("Refdoc")})
        Assert.Equal({500D, 300D}, {CDec(h("Totalrecvmoney")), CDec(h("Totalpaymoney"))})
        Assert.Equal(300D, CDec(Scalar("Select Paymoney From Accdatadetail Where Docno='AC00001' And Acccode='5100'")))

        Dim mListed As Integer
        WithDialog(Of Frm_seekaccdata)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        Assert.Equal(1, mListed)
        Assert.Equal(500D, CDec(f.TxtTotalrecvmoney.Value))
        Press(f, "ToolStripPrint")
        Dim r As StiReport = StiReport.LastShown
        Assert.Equal(2, r.Data(0).Tables("View_accdata").Rows.Count)
        r.Window.Close()
        ' Printing writes one program-log row with action P for this screen.
        Assert.Equal(1L, Scalar("Select Count(*) From Programlog Where Formname='Frm_accdata' And Actions='P'"))
    End Sub

    <Fact>
    Public Sub AccountEntry_RefusesNoNumberNoBookOrRepeatsEditsAndCancels()
        Start()
        Accounts()
        Dim f As Frm_accdata = Open(Of Frm_accdata)("ToolsBtnAccdata")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg"), LastMessage())
        Press(f, "BtnRundoc")
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg6"), LastMessage())
        Assert.Equal(0L, Scalar("Select Count(*) From Accdatahead"))
        f.Close()

        f = AccountEntry()
        Press(f, "ToolStripSave")
        ' The run is reset so that the new number repeats AC00001; the book is typed into its box
        ' instead of being searched.
        Query("Update Docno Set Accdatadocrun=0")
        Press(f, "BtnRundoc")
        f.TxtBookcode.Text = "B01"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())

        ' Recalled, the paid line raised to 450 and saved again.
        Recall(f, "AC00001")
        f.GridView.FocusedRowHandle = 1
        ' Row 1 is the paid line, changed from 300 to 450.
        f.GridView.SetFocusedRowCellValue("Paymoney", 450)
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
        Assert.Equal(450D, CDec(Scalar("Select Totalpaymoney From Accdatahead Where Docno='AC00001'")))
        ' The edit replaces the lines; there are still two, not four.
        Assert.Equal(2L, Scalar("Select Count(*) From Accdatadetail Where Docno='AC00001'"))

        Recall(f, "AC00001")
        Press(f, "ToolStripDel")
        Assert.Equal(Msg(f, "mDeleteMsg"), LastMessage())
        Assert.Equal("C", Scalar("Select Accstatus From Accdatahead Where Docno='AC00001'"))
        ' mListed starts at −1, so the 0 checked below comes from a search that ran and listed
        ' nothing.
        Dim mListed As Integer = -1
        WithDialog(Of Frm_seekaccdata)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        ' Cancelled entries are left out of the search.
        Assert.Equal(0, mListed)
    End Sub
#End Region

#Region "Job 41: room maintenance"
    ''' <summary>Maintenance screen numbered, the room called up by its contract number and the
    ''' technician by his person code, with the repair and its cost typed in.</summary>
    Private Shared Function Maintenance() As Frm_maintainroom
        Contract()
        Query("Insert Into Personcode (Personcode,Persontitle,Personname) Values ('T01','นาย','ช่างแอร์')")
        Dim f As Frm_maintainroom = Open(Of Frm_maintainroom)("ToolsBtnMaintainroom")
        Press(f, "BtnRundoc")
        f.TxtArcarddoc.Text = "CT00001"
        ' Leaving the contract box fills the room, A101, from contract CT00001.
        CallPrivate(f, "TxtRefdoc_Leave", f, EventArgs.Empty)
        f.TxtTechcode.Text = "T01"
        ' Leaving the technician box reads person T01 and fills in his name.
        CallPrivate(f, "TxtServicecode_Leave", f, EventArgs.Empty)
        f.TxtMaintaindes1.Text = "แอร์ไม่เย็น"
        f.TxtTotalall.Value = 800
        Return f
    End Function

    <Fact>
    Public Sub Maintenance_RecordsARepairOfTheContractsRoomAndPrints()
        Start()
        Dim f As Frm_maintainroom = Maintenance()
        Assert.Equal("A101", f.TxtRoomcode.Text)
        Press(f, "ToolStripSave")

        Dim m As DataRow = Query("Select * From Maintainroom").Rows(0)
        ' Personcode holds the logged-in user 001 and not the technician, whose name is stored in
        ' Techname.
        Assert.Equal({"MT00001", "A101", "CT00001", "แอร์ไม่เย็น", "ช่างแอร์", "001", "1", "1"},
                     {m("Docno"), m("Roomcode"), m("Arcarddoc"), m("Maintaindes1"), m("Techname"), m("Personcode"), m("Refbilltype"), m("Maintainstatus")})
        Assert.Equal(800D, CDec(m("Totalall")))

        Dim mListed As Integer
        WithDialog(Of Frm_seekmaintainroom)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        Assert.Equal(1, mListed)
        Assert.Equal("แอร์ไม่เย็น", f.TxtMaintaindes1.Text)
        Press(f, "ToolStripPrint")
        Dim r As StiReport = StiReport.LastShown
        ' The amount in words comes from the 800 typed as the cost.
        Assert.Equal("แปดร้อยบาทถ้วน", r("Thaibaht"))
        Assert.Equal(1, r.Data(0).Tables("Maintainroom").Rows.Count)
        r.Window.Close()
    End Sub

    <Fact>
    Public Sub Maintenance_RefusesNoNumberNoRoomOrRepeatsUpdatesTheStatusAndDeletes()
        Start()
        Dim f As Frm_maintainroom = Maintenance()
        f.TxtDocno.Text = ""
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg"), LastMessage())
        Press(f, "BtnRundoc")
        f.TxtRoomcode.Text = ""
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg1"), LastMessage())
        Assert.Equal(0L, Scalar("Select Count(*) From Maintainroom"))
        f.TxtRoomcode.Text = "A101"
        Press(f, "ToolStripSave")
        ' The run is reset so that the next number repeats MT00001.
        Query("Update Docno Set Maintaindocrun=0")
        Press(f, "BtnRundoc")
        f.TxtRoomcode.Text = "A101"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())

        ' Recalled and marked repaired: the search for waiting repairs no longer lists it.
        Recall(f, "MT00001")
        ' Status index 1 is stored as "2", the repaired state.
        f.ComboMaintainstatus.SelectedIndex = 1
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
        Assert.Equal("2", Scalar("Select Maintainstatus From Maintainroom Where Docno='MT00001'"))
        Dim mListed As Integer = -1
        WithDialog(Of Frm_seekmaintainroom)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        ' The search lists only waiting repairs, so the repaired one is gone.
        Assert.Equal(0, mListed)

        Recall(f, "MT00001")
        Press(f, "ToolStripDel")
        Assert.Equal(Msg(f, "mDeleteMsg"), LastMessage())
        ' Unlike receipts, a maintenance record is removed, not cancelled.
        Assert.Equal(0L, Scalar("Select Count(*) From Maintainroom"))
    End Sub
#End Region

#Region "Job 42: complaints"
    ''' <summary>Complaint screen numbered, the room called up by its code (which brings its contract)
    ''' and the person who handles it by his code, with the complaint typed in.</summary>
    Private Shared Function Complaint() As Frm_arcomplain
        ' The room row's Refdoc names CT00001, so the room lookup fills the contract number.
        Query("Insert Into Roomcode (Roomcode,Roomname,Roomstatus,Refdoc) Values ('A101','ห้อง A101','OCC','CT00001')")
        Query("Insert Into Personcode (Personcode,Persontitle,Personname) Values ('M01','นาง','ผู้จัดการ')")
        Dim f As Frm_arcomplain = Open(Of Frm_arcomplain)("ToolsBtnArcomplain")
        Press(f, "BtnRundoc")
        f.TxtRoomcode.Text = "A101"
        CallPrivate(f, "TxtRoomcode_Leave", f, EventArgs.Empty)
        f.TxtManagecode.Text = "M01"
        ' Leaving the manager box reads person M01 and fills the name that is saved as Managename.
        CallPrivate(f, "TxtServicecode_Leave", f, EventArgs.Empty)
        f.TxtComplaindes1.Text = "ห้องข้างเคียงเสียงดัง"
        Return f
    End Function

    <Fact>
    Public Sub Complaint_RecordsItForTheRoomAndPrints()
        Start()
        Dim f As Frm_arcomplain = Complaint()
        Assert.Equal("CT00001", f.TxtArcarddoc.Text)
        Press(f, "ToolStripSave")

        Dim c As DataRow = Query("Select * From Arcomplain").Rows(0)
        ' Personcode is the logged-in user 001, while the handler's name comes from M01.
        Assert.Equal({"CP00001", "A101", "CT00001", "ห้องข้างเคียงเสียงดัง", "001", "ผู้จัดการ", "1"},
                     {c("Docno"), c("Roomcode"), c("Arcarddoc"), c("Complaindes1"), c("Personcode"), c("Managename"), c("Managestatus")})
        Assert.Equal(1, Scalar("Select Arcomplaindocrun From Docno"))

        Dim mListed As Integer
        WithDialog(Of Frm_seekarcomplain)(Sub() Press(f, "BtnSeek"), Sub(s) mListed = Pick(s, 0))
        Assert.Equal(1, mListed)
        Assert.Equal("ห้องข้างเคียงเสียงดัง", f.TxtComplaindes1.Text)
        Press(f, "ToolStripPrint")
        Dim r As StiReport = StiReport.LastShown
        Assert.EndsWith("Rep_arcomplain.mrt", r.ReportFile)
        Assert.Equal(1, r.Data(0).Tables("Arcomplain").Rows.Count)
        r.Window.Close()
    End Sub

    <Fact>
    Public Sub Complaint_RefusesNoNumberRoomOrContractOrRepeatsUpdatesAndDeletes()
        Start()
        Dim f As Frm_arcomplain = Complaint()
        f.TxtDocno.Text = ""
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg"), LastMessage())
        Press(f, "BtnRundoc")
        f.TxtRoomcode.Text = ""
        Press(f, "ToolStripSave")
        ' Without a room the complaint is refused, and with a room but no contract it gets the
        ' next warning.
        Assert.Equal(Msg(f, "mWarningMsg6"), LastMessage())
        f.TxtRoomcode.Text = "A101"
        f.TxtArcarddoc.Text = ""
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mWarningMsg7"), LastMessage())
        Assert.Equal(0L, Scalar("Select Count(*) From Arcomplain"))
        ' Leaving the room box fills the contract again, so this save goes through.
        CallPrivate(f, "TxtRoomcode_Leave", f, EventArgs.Empty)
        Press(f, "ToolStripSave")
        Query("Update Docno Set Arcomplaindocrun=0")
        Press(f, "BtnRundoc")
        f.TxtRoomcode.Text = "A101"
        CallPrivate(f, "TxtRoomcode_Leave", f, EventArgs.Empty)
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mDupMsg"), LastMessage())

        Recall(f, "CP00001")
        ' Status index 1 is stored as "2", and the action taken is saved with it.
        f.ComboManagestatus.SelectedIndex = 1
        f.TxtManagedes.Text = "ตักเตือนแล้ว"
        Press(f, "ToolStripSave")
        Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
        Assert.Equal({"2", "ตักเตือนแล้ว"}, Query("Select Managestatus, Managedes From Arcomplain Where Docno='CP00001'").Rows(0).ItemArray)

        Recall(f, "CP00001")
        Press(f, "ToolStripDel")
        Assert.Equal(Msg(f, "mDeleteMsg"), LastMessage())
        Assert.Equal(0L, Scalar("Select Count(*) From Arcomplain"))
    End Sub

    <Fact>
    Public Sub Complaint_KeptOnScreenAfterSavingIsSavedAgainAsAnEdit()
        Start()
        Dim mClear As String = myClearText
        ' With myClearText "N" the screen keeps the saved complaint, so the second save is an edit
        ' of the same row, not a new one.
        myClearText = "N"
        Try
            Dim f As Frm_arcomplain = Complaint()
            Press(f, "ToolStripSave")
            f.TxtManagedes.Text = "ตักเตือนแล้ว"
            Press(f, "ToolStripSave")
            Assert.Equal(Msg(f, "mEditMsg"), LastMessage())
            Assert.Equal("ตักเตือนแล้ว", Scalar("Select Managedes From Arcomplain"))
        Finally
            ' The shared setting is restored for the tests that follow.
            myClearText = mClear
        End Try
    End Sub
#End Region

#Region "Job 43: dashboard"
    <Fact>
    Public Sub Dashboard_ShowsTheYearsIncomeProfitAndRoomsByStatus()
        Start()
        ' Four rooms: 1 occupied, 2 empty and 1 reserved, which the status labels count as 4, 1,
        ' 2, 1.
        Query("Insert Into Roomcode (Roomcode,Roomstatus) Values ('A101','OCC'),('A102','EMP'),('A103','EMP'),('A104','RSV')")
        ' Account entries as the receipt, payment and account screens book them: this month a receipt
        ' of 3210 and a payment of 900, a cancelled receipt, and last year a payment of 400.
        Query("Insert Into Accdatahead (Docno,Days,Accstatus) Values ('AC00001',CurDate(),'N'),('AC00002',CurDate(),'N'),('AC00003',CurDate(),'C'),('AC00004',CurDate() - Interval 1 Year,'N')")
        ' This month AC00001 takes in 3000 + 210 = 3210 and AC00002 pays 900. The cancelled
        ' AC00003 (5000) and last year's AC00004 (400) stay out of this year's figures.
        Query("Insert Into Accdatadetail (Docno,Docitems,Acccode,Recvmoney,Paymoney) Values " &
              "('AC00001',1,'1001',3000,0),('AC00001',2,'1002',210,0),('AC00002',1,'5001',0,900),('AC00003',1,'4001',5000,0),('AC00004',1,'5001',0,400)")
        Dim f As Frm_showanalysis = Open(Of Frm_showanalysis)("BtnQ5")

        ' The year's income is 3210; the cancelled 5000 is not counted.
        Assert.Equal("รวมรายได้ทั้งสิ้น : " & Format(3210D, "n"), f.LbTotalSaleyear.Text)
        ' The chart has one point per month, indexed from 0, with the month as a two-digit
        ' argument.
        Dim mPoint As DevExpress.XtraCharts.SeriesPoint = f.ChartSaleYear.Series(0).Points(Date.Now.Month - 1)
        Assert.Equal(Date.Now.ToString("MM"), mPoint.Argument)
        Assert.Equal(3210.0, mPoint.Values(0))
        Assert.Equal("รวมขาย : " & Format(3210D, "n"), f.LbTotalall.Text)
        Assert.Equal("รวมทุน : " & Format(900D, "n"), f.LbTotalcost.Text)
        ' Profit is sales less cost: 3210 − 900 = 2310.
        Assert.Equal("กำไร  : " & Format(2310D, "n"), f.LbTotalprofit.Text)
        Dim mMonths As DataTable = f.GridControlProfit.DataSource
        ' The profit grid always has 12 rows, one per month.
        Assert.Equal(12, mMonths.Rows.Count)
        Assert.Equal(2310D, CDec(mMonths.Rows(Date.Now.Month - 1)("Profits")))
        Assert.Equal({"4", "1", "2", "1"}, {f.LbALL.Text, f.LbOCC.Text, f.LbEMP.Text, f.LbRSV.Text})

        ' Empty rooms only, and last year's profit and loss.
        f.ComboRoomstatus.SelectedIndex = 1
        Press(f, "BtnGenRoom")
        Assert.Equal({"A102", "A103"}, CType(f.GridControl.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Roomcode"))).ToArray())
        f.TxtYearprofit.Text = CStr(CInt(f.TxtYearprofit.Text) - 1)
        Press(f, "BtnGenprofit")
        ' Last year's only entry is the 400 payment, so the result is −400. The label then reads
        ' as a loss and turns red.
        Assert.Equal("ขาดทุน  : " & Format(-400D, "n"), f.LbTotalprofit.Text)
        Assert.Equal(Drawing.Color.Red, f.LbTotalprofit.ForeColor)
    End Sub
#End Region
End Class
