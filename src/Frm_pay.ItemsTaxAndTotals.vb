' Handles the item grid of the payment form, working out each row's tax, net and gross amounts and
' the document totals below the grid. Edits to quantity, price, item discount or account code go
' through GridView_CellValueChanged, which refreshes the row with GridCalctax and then the totals
' with CalcMoney. The shared flag mChkLoop turns that handler off while code writes cells itself,
' so those writes do not start the same work again. Lookup dialogs hand back their picks through
' the shared myFormParameterStr fields, and ShowAcccode runs its query on the shared myConn and
' myCmd.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        ' The handler is turned off so the default values below do not start account lookups or
        ' recalculation.
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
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
        ' The second AddNewRow closes the row just filled by opening another new row, and
        ' DeleteRow then removes that one, so the row with defaults stays in the grid.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' The totals are worked out again because the removed row no longer counts in the
        ' summaries.
        CalcMoney()
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' For type "1" the tax is already inside the amount, so 105 at rate 5 gives 105*5/105 = 5. For
    ''' type "2" it is added on top, so 100 at rate 5 gives 5. Any other type gives 0. The result is
    ''' rounded to 2 decimals.
    ''' </summary>
    Public Function CalcTax(ByVal mMoneycalc As Decimal, ByVal mTaxtype As String, ByVal mTaxrate As Decimal)
        Dim mTax As Decimal = 0
        If mTaxtype = "1" Then
            mTax = mMoneycalc * mTaxrate / (100 + mTaxrate)
        ElseIf mTaxtype = "2" Then
            mTax = mMoneycalc * mTaxrate / 100
        Else
            mTax = 0
        End If
        Return Math.Round(mTax, 2)
    End Function
    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        ' Every row is worked out again with the new tax type before the totals are rebuilt once.
        For mItem As Integer = 0 To GridView.RowCount - 1
            GridCalctax(mItem)
        Next
        CalcMoney()
    End Sub
    ''' <summary>
    ''' Writes Priceamount, Moneytrade, Moneytax and Amount for the row handle mItem. The Finally
    ''' block always sets mChkLoop back to True, so a caller that turned it off gets it back on.
    ''' </summary>
    Public Sub GridCalctax(ByVal mItem As Integer)
        mChkLoop = False
        Try
            Dim mTaxrate As Decimal = 0
            Dim mTax As Decimal = 0
            Dim mMoneytrade As Decimal = 0
            Dim mMoneysum As Decimal = 0
            ' The taxable base is the line total less the item discount, so 210 - 10 = 200.
            Dim mSumprice As Decimal = CType(GridView.GetRowCellValue(mItem, GridView.Columns("Sumprice")) - GridView.GetRowCellValue(mItem, GridView.Columns("Reduceitemmoney")), Decimal)
            If GridView.GetRowCellValue(mItem, GridView.Columns("Taxcalc")) = "Y" Then
                ' The tax figure comes from the first character of the tax-type text, while the
                ' split below uses SelectedIndex. Index 0 is expected to start with "1" and index
                ' 1 with "2".
                mTax = CType(CalcTax(mSumprice, Mid(ComboTaxtype.Text, 1, 1), TxtTaxrate.Value), Decimal)
                If ComboTaxtype.SelectedIndex = 0 Then
                    ' With tax included, 200 at 5% gives a tax of 9.52, a net of 190.48 and an
                    ' amount of 200. With tax added (index 1), the tax is 10, the net 200 and the
                    ' amount 210.
                    mMoneytrade = mSumprice - mTax
                    mMoneysum = mSumprice
                ElseIf ComboTaxtype.SelectedIndex = 1 Then
                    mMoneytrade = mSumprice
                    mMoneysum = mSumprice + mTax
                Else
                    mMoneytrade = 0
                    mMoneysum = mSumprice
                End If
            Else
                ' Rows marked as not taxed get no tax and no net figure, and their amount is the
                ' discounted base.
                mTax = 0
                mMoneytrade = 0
                mMoneysum = mSumprice
            End If
            GridView.SetRowCellValue(mItem, GridView.Columns("Priceamount"), mSumprice)
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytrade"), mMoneytrade)
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytax"), mTax)
            GridView.SetRowCellValue(mItem, GridView.Columns("Amount"), mMoneysum)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub
    Public Sub CalcMoney()
        Try
            ' The summaries are refreshed first so SummaryValue matches the cells just written by
            ' GridCalctax.
            GridView.UpdateTotalSummary()
            Dim mMoneytrade As Decimal = 0
            Dim mMoneytax As Decimal = 0
            Dim mMoneyamount As Decimal = 0
            Dim mMoneysum As Decimal = 0
            mMoneytrade = CType(Moneytrade.SummaryItem.SummaryValue, Decimal)
            mMoneytax = CType(Moneytax.SummaryItem.SummaryValue, Decimal)
            mMoneyamount = CType(Amount.SummaryItem.SummaryValue, Decimal)
            TxtTotaltrade.Value = mMoneytrade
            TxtTotaltax.Value = mMoneytax
            TxtTotalamount.Value = mMoneyamount
            ' The grand total is the gross sum less the document discount, so 1000 - 50 = 950.
            TxtTotalall.Value = mMoneyamount - TxtTotalreducemoney.Value
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' The handler is turned on again here as well, which undoes the False set by
            ' BtnRemoveItem.
            mChkLoop = True
        End Try
    End Sub
    Private Sub GridView_CellValueChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' The row handle is kept before any cells are written, so GridCalctax works on the row
        ' that was edited.
        Dim mFocusedRowHandle As Integer = GridView.FocusedRowHandle
        If mChkLoop = True Then
            If e.Column.Name = "Acccode" Then
                ShowAcccode(CType(e.Value, String))
            End If
            If e.Column.Name = "Quan" Then
                ' Sumprice becomes quantity times price before the row tax and totals are worked
                ' out again. The same happens for Price below.
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * GridView.GetFocusedRowCellValue(GridView.Columns("Price")))
                GridCalctax(mFocusedRowHandle)
                CalcMoney()
            End If
            If e.Column.Name = "Price" Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * GridView.GetFocusedRowCellValue(GridView.Columns("Quan")))
                GridCalctax(mFocusedRowHandle)
                CalcMoney()
            End If

            If e.Column.Name = "Reduceitemmoney" Then
                GridCalctax(mFocusedRowHandle)
                CalcMoney()
            End If
        End If
    End Sub
    Private Sub TxtTotalreducepercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        Dim mReducementotal As Decimal = 0
        ' The percent is turned into money against the gross total, so 1000 * 5 / 100 = 50 before
        ' the totals are refreshed.
        TxtTotalreducemoney.Value = TxtTotalamount.Value * TxtTotalreducepercent.Value / 100
        CalcMoney()
    End Sub
    Private Sub TxtTotalreducemoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        CalcMoney()
    End Sub
    Private Sub TxtTotalamount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalamount.Leave
        CalcMoney()
    End Sub
    Private Sub RpAcccode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpAcccode.ButtonClick
        Dim mSeek As Frm_seekacccode = New Frm_seekacccode With {.Location = New Point(myScreenX, myScreenY)}
        ' "20" is passed to the search dialog in its LbChktype label. The picked code comes back
        ' in myFormParameterStrA, and an empty or blank value means nothing was picked.
        mSeek.LbChktype.Text = "20"
        mSeek.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowAcccode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Fills the focused row from the account table, or clears it when no match is found. The
    ''' handler is off while it runs so its own cell writes do not start a new lookup.
    ''' </summary>
    Private Sub ShowAcccode(ByVal SeekCode As String)
        mChkLoop = False
        ' Each database type gets its own connection and command pair, and both are kept in shared
        ' fields. Any other type value leaves the objects already there.
        Select Case myDatabasetype
            Case 0  ' 0 為ACCESS
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'MSSQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MYSQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSeekcode As String = ""
        Dim mFocusedRowHandle As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mFocusedRowHandle = GridView.FocusedRowHandle
            ' OleDb uses the positional marker "?", while SqlClient and MySQL use the named
            ' @Acccode. One parameter with that name serves all three.
            Dim mMarker As String = If(myDatabasetype = 0, "?", "@Acccode")
            mSeekcode = "Select * From Acccode Where Acccode=" & mMarker & " And Acctype='" & "2" & "' " & " And Paytype='20' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSeekcode
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Acccode"
                ' A Nothing code is searched as an empty string.
                mParam.Value = If(SeekCode, "")
                .Parameters.Clear()
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' HasRows is true when the query returned any row, and the Read call before it
            ' positions the reader on the first one.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), mySqldr.Item("Acccode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), mySqldr.Item("Accdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), mySqldr.Item("Acctype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), mySqldr.Item("Paytype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)
                ' An account that is found starts at quantity 1, with its Paymoney used as both
                ' the unit price and the line total.
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mySqldr.Item("Paymoney"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), mySqldr.Item("Taxcalc"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                ' A code that is not found clears the row but leaves it taxable with a quantity of
                ' 1.
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
            End If
            mySqldr.Close()
            ' The captured handle is used because focus may move while the cells are being filled.
            GridCalctax(mFocusedRowHandle)
            CalcMoney()
            '------------------------------------------------
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub
    Private Sub RpReduce_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduce.ButtonClick
        Dim myReduce As Frm_calcreduce = New Frm_calcreduce With {.Location = New Point(159, 101)}
        ' The dialog opens in percent mode when the row already has a discount percent, and in
        ' money mode otherwise. myFormParameterStrC tells the dialog which mode to use.
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            myReduce.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            myReduce.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myFormParameterStrC = "$"
        End If
        myReduce.TxtAmount.Value = GridView.GetFocusedRowCellValue("Price") * GridView.GetFocusedRowCellValue("Quan")
        myReduce.ShowDialog(Me)
        If myFormParameterStrA.Length > 0 Then
            ' The dialog returns the money in A and the percent in B. Writing Reduceitemmoney
            ' while the handler is on makes GridView_CellValueChanged recalculate the row and the
            ' totals.
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CType(myFormParameterStrA, Decimal))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CType(myFormParameterStrB, Decimal))
        End If
        Me.KeyPreview = False
    End Sub
    Private Sub BtnArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArcode.Click
        ' Document type index 0 opens the search of ap codes, and any other index opens the search
        ' of ar codes. Either way, a non-blank pick is passed on to the matching Show routine.
        If ComboDoctype.SelectedIndex = 0 Then
            Dim mSeek As Frm_seekapcode = New Frm_seekapcode With {.Location = New Point(myScreenX, myScreenY)}
            mSeek.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                ShowApcode(myFormParameterStrA)
            End If
        Else
            Dim mSeek As Frm_seekarcode = New Frm_seekarcode With {.Location = New Point(myScreenX, myScreenY)}
            mSeek.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                ShowArcode(myFormParameterStrA)
            End If
        End If
    End Sub
End Class
