' Keeps the billing form's item grid and its total boxes in step. Editing quantity, price or item
' discount recomputes that row's sum, tax, pre-tax value and amount. The grid summaries are then
' copied into the total boxes, and reserve, deposit, insurance and discount are subtracted to give
' the payable total. The shared flag mChkLoop is cleared while the code writes cells itself, so
' the cell-changed handler ignores those writes. RundocTax separately previews the next document
' number from the Docno table.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevComponents.DotNetBar
Imports Stimulsoft.Report

Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the next document number in TxtTaxdoc without storing anything. It reads Docno and
    ''' uses the temp prefix and counter when the tax type text starts with "3", and the tax prefix
    ''' and counter otherwise. The counter plus one is formatted by RunDigit and appended to the
    ''' prefix. When myRunDoc is "N", it returns at once.
    ''' </summary>
    Private Sub RundocTax()
        If myModule.myRunDoc = "N" Then Exit Sub

        ' Builds the connection and command for the configured provider: 0 is OleDb, 1 is SQL
        ' Server and 2 is MySQL. Any other value keeps whatever objects myModule already held.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
        
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
        
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlstr As String = ""
        Try
            With myModule.myConn
                ' ADO.NET refuses a ConnectionString change on an open connection, so any open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            '0.Fild_code 1.Fild_desc 2.Tempdocref 3.Tempdocrun 4.Taxdocref 5.Taxdocrun 6.Invoicedocref 7.Invoicedocrun
            '8.Debtordocrun 9.Creditordocrun 10.Budgettransdoc,11.Budgetcomtrolratio,12.Runyear,13.yeardocref,14.yeardocrun
            mSqlstr = "Select * From Docno"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myModule.myConn
                myModule.mySqldr = .ExecuteReader()
            End With

            ' Only the first Docno row is read. On an empty table HasRows is False, so TxtTaxdoc
            ' keeps its old text.
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                    TxtTaxdoc.Text = myModule.mySqldr.Item("Tempdocref") & myModule.RunDigit(myModule.mySqldr.Item("Tempdocrun") + 1)
                Else
                    TxtTaxdoc.Text = myModule.mySqldr.Item("Taxdocref") & myModule.RunDigit(myModule.mySqldr.Item("Taxdocrun") + 1)
                End If
            End If
            myModule.mySqldr.Close()
            myModule.myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The reader is closed only if it exists and is still open, then the connection is
            ' closed, so the next call can open them again.
            If myModule.mySqldr IsNot Nothing AndAlso Not myModule.mySqldr.IsClosed Then myModule.mySqldr.Close()
            myModule.myConn.Close()
        Finally

        End Try
       
    End Sub
    ''' <summary>
    ''' Appends a blank item row: text cells empty, Taxcalc "Y" and every number zero. mChkLoop is
    ''' False here, so these defaults trigger no account lookup or recalculation in
    ''' CellValueChanged.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")

        GridView.SetFocusedRowCellValue(GridView.Columns("Meterbeginno"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Meterendno"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Priceamount"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Moneytrade"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Moneytax"), 0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0)

        ' The second AddNewRow moves focus off the filled row, which is kept. The empty row it
        ' creates is then deleted.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' mChkLoop is off during the delete so the cell handler stays idle. CalcMoney then refreshes
    ''' the totals and sets the flag back on.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        CalcMoney()
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Type "1" treats the amount as tax-inclusive and extracts the tax: 107 at 7% gives 107*7/107
    ''' = 7.00. Type "2" adds tax on top: 100 at 7% gives 7.00. Any other type gives 0. Math.Round
    ''' on a Decimal rounds midpoints to even, so 0.125 becomes 0.12.
    ''' </summary>
    Public Function CalcTax(ByVal mMoneycalc As Decimal, ByVal mTaxtype As String, ByVal mTaxrate As Decimal)
        Dim mTaxamt As Decimal = 0.0
        If mTaxtype = "1" Then
            mTaxamt = (mMoneycalc * mTaxrate) / (100 + mTaxrate)
        ElseIf mTaxtype = "2" Then
            mTaxamt = (mMoneycalc * mTaxrate) / 100
        Else
            mTaxamt = 0
        End If
        Return Math.Round(mTaxamt, 2)
    End Function

    ''' <summary>
    ''' A new tax type changes every row's split, so each row is recomputed before the totals.
    ''' </summary>
    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        For mItem As Integer = 0 To GridView.RowCount - 1
            GridCalctax(mItem)
        Next
        CalcMoney()
    End Sub
    ''' <summary>
    ''' The net value is Sumprice minus Reduceitemmoney. CalcTax gets the first character of the tax
    ''' type text, but the split below uses SelectedIndex, so the list order must match those codes.
    ''' Example: net 214 at 7% with index 0 gives tax 14, trade 200 and amount 214. With index 1,
    ''' net 200 gives tax 14, trade 200 and amount 214.
    ''' </summary>
    Public Sub GridCalctax(ByVal mItem As Integer)
        mChkLoop = False
        Try
            Dim mMoneytax, mMoneyTrade, mSumpriceNotax, mAmount As Decimal
            mMoneytax = 0.0 : mMoneyTrade = 0.0 : mSumpriceNotax = 0.0 : mAmount = 0.0
            mSumpriceNotax = GridView.GetRowCellValue(mItem, GridView.Columns("Sumprice")) - GridView.GetRowCellValue(mItem, GridView.Columns("Reduceitemmoney"))
            ' Rows whose Taxcalc is not "Y" get zero tax and zero trade value, and their amount
            ' equals the net value.
            If GridView.GetRowCellValue(mItem, GridView.Columns("Taxcalc")) = "Y" Then
                mMoneytax = CalcTax(mSumpriceNotax, Mid(ComboTaxtype.Text, 1, 1), TxtTaxrate.Value)
                If ComboTaxtype.SelectedIndex = 0 Then
                    mMoneyTrade = mSumpriceNotax - mMoneytax
                    mAmount = mSumpriceNotax
                ElseIf ComboTaxtype.SelectedIndex = 1 Then
                    mMoneyTrade = mSumpriceNotax
                    mAmount = mSumpriceNotax + mMoneytax
                Else
                    mMoneyTrade = 0.0
                    mAmount = mSumpriceNotax
                End If
            Else
                mMoneytax = 0.0
                mMoneyTrade = 0.0
                mAmount = mSumpriceNotax
            End If
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytrade"), mMoneyTrade)
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytax"), mMoneytax)
            GridView.SetRowCellValue(mItem, GridView.Columns("Amount"), mAmount)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myModule.myConn.Close()
        Finally
            ' Runs even after an error, so cell handling is never left switched off.
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Gets the grid's column sums for trade, tax and amount and writes them to the total boxes.
    ''' The payable total is amount minus reserve, deposit, insurance and discount: 1000 - (100 + 50
    ''' + 0 + 85) = 765. The Finally block also sets mChkLoop back to True for callers that cleared
    ''' it.
    ''' </summary>
    Public Sub CalcMoney()
        Try
            ' Without this refresh, SummaryValue could still hold the sums from before the latest
            ' cell writes.
            GridView.UpdateTotalSummary()


            Dim mMoneytrade, mMoneytax, mAmount, mTotalmoneyrefer As Decimal
            mMoneytrade = 0.0 : mMoneytax = 0.0 : mAmount = 0.0 : mTotalmoneyrefer = 0.0
            mMoneytrade = Moneytrade.SummaryItem.SummaryValue
            mMoneytax = Moneytax.SummaryItem.SummaryValue
            mAmount = Amount.SummaryItem.SummaryValue
            TxtTotaltrade.Value = mMoneytrade
            TxtTotaltax.Value = mMoneytax
            TxtTotalamount.Value = mAmount


            mTotalmoneyrefer = TxtTotalreserve.Value + TxtTotaldepositmoney.Value + TxtTotalinsure.Value + TxtTotalreducemoney.Value
            TxtTotalall.Value = mAmount - mTotalmoneyrefer
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myModule.myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Works only while mChkLoop is True and matches on the column's Name. It always acts on the
    ''' focused row, not on e.RowHandle. Writing Sumprice raises this event again, but Sumprice
    ''' matches no branch, so that event does nothing.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mRowHandle As Integer = GridView.FocusedRowHandle
        If mChkLoop = True Then
            If e.Column.Name = "Acccode" Then ShowAcccode(e.Value)

            If e.Column.Name = "Quan" Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * GridView.GetFocusedRowCellValue(GridView.Columns("Price")))
                ' GridCalctax clears mChkLoop during its own cell writes, so those writes do not
                ' re-enter this handler.
                GridCalctax(mRowHandle)
                CalcMoney()
            End If
            If e.Column.Name = "Price" Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * GridView.GetFocusedRowCellValue(GridView.Columns("Quan")))
                GridCalctax(mRowHandle)
                CalcMoney()
            End If
            If e.Column.Name = "Reduceitemmoney" Then
                GridCalctax(mRowHandle)
                CalcMoney()
            End If

        End If
    End Sub

    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Turns the discount percentage into money after the other deductions: (1000 - 150) * 10 / 100
    ''' = 85. CalcMoney then subtracts that 85.
    ''' </summary>
    Private Sub TxtTotalreducepercent_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        Dim mTotalmoneyrefer As Decimal = 0.0
        mTotalmoneyrefer = TxtTotalreserve.Value + TxtTotaldepositmoney.Value + TxtTotalinsure.Value
        TxtTotalreducemoney.Value = ((TxtTotalamount.Value - mTotalmoneyrefer) * TxtTotalreducepercent.Value) / 100
        CalcMoney()
    End Sub

    Private Sub TxtTotalreducemoney_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        CalcMoney()
    End Sub

    Private Sub TxtTotalinsure_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotalinsure.Leave
        CalcMoney()
    End Sub

    ''' <summary>
    ''' CalcMoney overwrites TxtTotalamount with the grid's Amount sum, so a value typed here is
    ''' replaced on leaving the box.
    ''' </summary>
    Private Sub TxtTotalamount_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotalamount.Leave
        CalcMoney()
    End Sub

    Private Sub TxtTotalreserve_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotalreserve.Leave
        CalcMoney()
    End Sub

    Private Sub TxtTotaldepositmoney_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotaldepositmoney.Leave
        CalcMoney()
    End Sub

    ''' <summary>
    ''' Opens the account-code search modally at a fixed position. After it closes, a non-blank
    ''' result left in myFormParameterStrA is passed to ShowAcccode.
    ''' </summary>
    Private Sub RpAcccode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        Dim mFrmSeek As New Frm_seekacccode
        mFrmSeek.Location = New Point(129, 101)
        mFrmSeek.LbChktype.Text = "10"
        mFrmSeek.ShowDialog(Me)
        If Trim(myModule.myFormParameterStrA).Length > 0 Then ShowAcccode(myModule.myFormParameterStrA)
    End Sub
End Class
