' Calculates per-row tax and the bill totals for the billing form's item grid, and proposes the
' next tax document number. Edits to Quan, Price or Reduceitemmoney go through
' GridView_CellValueChanged, which sets Sumprice, calls GridCalctax for that row, then CalcMoney
' to refresh the totals from the grid summaries. Changing the tax type reruns GridCalctax on every
' row before CalcMoney. The shared flag mChkLoop is cleared while code writes cells, so the change
' handler ignores those writes. It is set back to True afterwards.
Imports DevExpress.XtraEditors
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

#Region "MODULE"
    Private Sub RundocTax()
        ' A myRunDoc of "N" turns off automatic numbering, leaving TxtTaxdoc untouched.
        If myModule.myRunDoc = "N" Then Exit Sub
        ' The provider follows myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any
        ' other value keeps whatever myConn and myCmd already held.
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlTxt As String = ""
        Try
            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to be changed while it is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlTxt = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlTxt
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Only the first Docno row is used. HasRows is tested after Read, so an empty table
            ' leaves the text box as it was.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A tax type starting with "3" takes the temporary sequence. The proposed number
                ' is the stored run plus one, formatted by RunDigit and appended to the prefix.
                ' The counter is not written back here.
                If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                    Me.TxtTaxdoc.Text = mySqldr.Item("Tempdocref") & _
                                        RunDigit(mySqldr.Item("Tempdocrun") + 1)
                Else
                    Me.TxtTaxdoc.Text = mySqldr.Item("Taxdocref") & _
                                        RunDigit(mySqldr.Item("Taxdocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' Cleared so that seeding default values does not start any calculation.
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
        ' Starting a second new row moves off the filled one. That extra blank row is then
        ' deleted, leaving the filled row in the grid.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' The totals are rebuilt without the deleted row.
        CalcMoney()
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Type "1" means tax is included: 107 at 7% gives 107*7/107 = 7.00. Type "2" means tax is
    ''' added: 100 at 7% gives 7.00. Any other type gives 0. The result is rounded to two decimals
    ''' and returned as Object, since no return type is declared.
    ''' </summary>
    Function CalcTax(ByVal mMoneycalc As Decimal, ByVal mTaxtype As String, ByVal mTaxrate As Decimal)
        Dim mRet As Decimal = 0
        If mTaxtype = "1" Then
            mRet = mMoneycalc * mTaxrate / (100 + mTaxrate)
        ElseIf mTaxtype = "2" Then
            mRet = mMoneycalc * mTaxrate / 100
        Else
            mRet = 0
        End If
        CalcTax = CDec(Math.Round(mRet, 2))
    End Function

    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        ' Every row is recalculated first, so CalcMoney sums the new values.
        For n As Integer = 0 To GridView.RowCount - 1
            Call GridCalctax(n)
        Next n
        Call CalcMoney()
    End Sub
    Sub GridCalctax(ByVal mItem As Integer)
        mChkLoop = False
        Try
            Dim mTax As Decimal = 0
            Dim mTrade As Decimal = 0
            Dim mBeforetax As Decimal = 0
            Dim mAftertax As Decimal = 0
            ' The taxable base is the row's Sumprice less its item discount.
            mBeforetax = CDec(GridView.GetRowCellValue(mItem, GridView.Columns("Sumprice")) - GridView.GetRowCellValue(mItem, GridView.Columns("Reduceitemmoney")))
            If GridView.GetRowCellValue(mItem, GridView.Columns("Taxcalc")) = "Y" Then
                mTax = CalcTax(mBeforetax, Mid(ComboTaxtype.Text, 1, 1), TxtTaxrate.Value)
                ' Index 0 pairs with type "1": a base of 107 at 7% gives tax 7, trade 100 and
                ' amount 107. Index 1 pairs with type "2": the trade is the base and the amount is
                ' the base plus tax. This requires the combo items to be ordered to match their
                ' leading digits.
                If ComboTaxtype.SelectedIndex = 0 Then
                    mTrade = mBeforetax - mTax
                    mAftertax = mBeforetax
                ElseIf ComboTaxtype.SelectedIndex = 1 Then
                    mTrade = mBeforetax
                    mAftertax = mBeforetax + mTax
                Else
                    mTrade = 0
                    mAftertax = mBeforetax
                End If
            Else
                ' A row with Taxcalc other than "Y" carries no tax and no trade value, and its
                ' amount is the base.
                mTax = 0
                mTrade = 0
                mAftertax = mBeforetax
            End If
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytrade"), mTrade)
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytax"), mTax)
            GridView.SetRowCellValue(mItem, GridView.Columns("Amount"), mAftertax)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub
    Sub CalcMoney()
        Try
            ' The summaries are refreshed first, so the totals read below include the latest cell
            ' values.
            GridView.UpdateTotalSummary()
            Dim mTrade, mTax, mTotal, mpaid As Decimal
            mTrade = 0
            mTax = 0
            mTotal = 0
            mpaid = 0
            mTrade = CDec(Moneytrade.SummaryItem.SummaryValue)
            mTax = CDec(Moneytax.SummaryItem.SummaryValue)
            mTotal = CDec(Amount.SummaryItem.SummaryValue)
            TxtTotaltrade.Value = mTrade
            TxtTotaltax.Value = mTax
            TxtTotalamount.Value = mTotal
            ' The discount is only recomputed when a percent is set. Otherwise a typed-in discount
            ' amount is kept. For example, an amount of 1000 at 5% gives 50.
            If TxtTotalreducepercent.Value > 0 Then
                TxtTotalreducemoney.Value = (TxtTotalamount.Value * TxtTotalreducepercent.Value / 100)
            End If
            ' Reserve, deposit, insurance and discount are all deducted. With a total of 1000, a
            ' reserve of 200 and a discount of 50, TxtTotalall becomes 750.
            mpaid = TxtTotalreserve.Value + TxtTotaldepositmoney.Value + TxtTotalinsure.Value + _
                    TxtTotalreducemoney.Value
            TxtTotalall.Value = mTotal - mpaid
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

#End Region


    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mRowHandle As Integer
        ' The focused row is treated as the edited row.
        mRowHandle = GridView.FocusedRowHandle
        ' Programmatic writes made while mChkLoop is False stop here.
        If mChkLoop = False Then Exit Sub
        Dim mPay, mQuan As Decimal
        If e.Column.Name = "Acccode" Then
            ShowAcccode(e.Value)
        End If
        If e.Column.Name = "Quan" Then
            mQuan = e.Value
            ' When ChkConditionEW answers "Y" for this pay type, the quantity counts as 1, so
            ' Sumprice equals Price.
            If ChkConditionEW(GridView.GetRowCellValue(mRowHandle, GridView.Columns("Paytype")), "Quan", e.Value) = "Y" Then
                mQuan = 1
            End If
            ' This write fires the handler again for Sumprice, which has no branch and passes
            ' through.
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mQuan * GridView.GetFocusedRowCellValue(GridView.Columns("Price")))
            GridCalctax(mRowHandle)
            CalcMoney()
        End If
        If e.Column.Name = "Price" Then
            mPay = GridView.GetFocusedRowCellValue(GridView.Columns("Quan"))
            ' The same pay-type rule applies when the price is edited: a "Y" prices the row as one
            ' unit.
            If ChkConditionEW(GridView.GetRowCellValue(mRowHandle, GridView.Columns("Paytype")), "Price", mPay) = "Y" Then
                mPay = 1
            End If
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * mPay)
            GridCalctax(mRowHandle)
            CalcMoney()
        End If
        ' A discount change keeps Sumprice and only redoes the row's tax and the totals.
        If e.Column.Name = "Reduceitemmoney" Then
            GridCalctax(mRowHandle)
            CalcMoney()
        End If
    End Sub

End Class
