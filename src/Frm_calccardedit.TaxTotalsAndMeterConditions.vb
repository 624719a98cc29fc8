' Keeps each grid row's tax columns and the form's total boxes in step with user edits, and looks
' up metered water or electricity tiers from the database. Edits to quantity, price or item
' discount flow through GridView_CellValueChanged into Sumprice. GridCalctax then splits each row
' into trade money, tax and amount via CalcTax, and CalcMoney rolls the grid summaries into the
' totals. The shared flag mChkLoop is cleared while code writes cells, so those writes do not
' re-enter the change handler, and is set again afterwards. ChkConditionEW opens its own
' connection on the shared myConn and myCmd fields on each call.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_calccardedit
    Inherits Form

    ''' <summary>
    ''' Adds a grid row with blank text fields, tax calculation on ("Y") and every money and meter
    ''' field at zero, with mChkLoop cleared so these writes skip the change handler.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddItem.Click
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

        ' Starting another new row and deleting the focused one keeps the row filled above in the
        ' grid and drops the extra blank row.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' Totals are recalculated after every removal, including the last row.
        CalcMoney()
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Returns the tax part of an amount, rounded to 2 places. Type "1" treats mMoneycalc as
    ''' tax-included, so 107 at rate 7 gives 107*7/107 = 7. Type "2" adds tax on top, so 100 at rate
    ''' 7 gives 7. Any other type gives 0.
    ''' </summary>
    Function CalcTax(ByVal mMoneycalc As Decimal, ByVal mTaxtype As String, ByVal mTaxrate As Decimal)
        Dim mMoney As Decimal = 0
        If mTaxtype = "1" Then
            mMoney = (mMoneycalc * mTaxrate) / (100 + mTaxrate)
        ElseIf mTaxtype = "2" Then
            mMoney = (mMoneycalc * mTaxrate) / 100
        Else
            mMoney = 0
        End If
        mMoney = Math.Round(mMoney, 2)
        Return mMoney
    End Function

    ''' <summary>
    ''' Each row's tax depends on the combo, so every row is recomputed before the totals are
    ''' refreshed.
    ''' </summary>
    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        Dim mRow As Integer = 0
        For mRow = 0 To GridView.RowCount - 1
            GridCalctax(mRow)
        Next
        CalcMoney()
    End Sub

    ''' <summary>
    ''' Recomputes one row from a taxable base of Sumprice minus Reduceitemmoney. With Taxcalc "Y",
    ''' the tax type code is the first character of ComboTaxtype.Text and SelectedIndex picks how
    ''' the base is split. Rows with any other Taxcalc get zero tax and zero trade money, and their
    ''' Amount is the base.
    ''' </summary>
    Sub GridCalctax(ByVal mItem As Integer)
        mChkLoop = False
        Dim mMoneycalc As Decimal = 0
        Dim mMoneytrade As Decimal = 0
        Dim mMoneytax As Decimal = 0
        Dim mTaxrate As Decimal = 0
        Try
            mMoneycalc = GridView.GetRowCellValue(mItem, GridView.Columns("Sumprice")) - GridView.GetRowCellValue(mItem, GridView.Columns("Reduceitemmoney"))
            If GridView.GetRowCellValue(mItem, GridView.Columns("Taxcalc")) = "Y" Then
                mMoneytax = CalcTax(mMoneycalc, Mid(ComboTaxtype.Text, 1, 1), TxtTaxrate.Value)
                ' Index 0 treats the base as tax-included: base 107 with type "1" at rate 7 gives
                ' tax 7, trade 100 and Amount 107. Index 1 treats it as pre-tax: base 100 with
                ' type "2" gives trade 100, tax 7 and Amount 107. Any other index zeroes trade
                ' money.
                If ComboTaxtype.SelectedIndex = 0 Then
                    mMoneytrade = mMoneycalc - mMoneytax
                    ' mTaxrate holds the row amount written to the Amount column, not a rate.
                    mTaxrate = mMoneycalc
                ElseIf ComboTaxtype.SelectedIndex = 1 Then
                    mMoneytrade = mMoneycalc
                    mTaxrate = mMoneycalc + mMoneytax
                Else
                    mMoneytrade = 0
                    mTaxrate = mMoneycalc
                End If
            Else
                mMoneytax = 0
                mMoneytrade = 0
                mTaxrate = mMoneycalc
            End If

            'update
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytrade"), mMoneytrade)
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytax"), mMoneytax)
            GridView.SetRowCellValue(mItem, GridView.Columns("Amount"), mTaxrate)

        Catch ex As Exception
            ' On failure the row keeps its previous values, and Finally still sets mChkLoop back
            ' to True.
            MessageBox.Show((mErrorMsg + ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Return
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Copies the footer sums of the Moneytrade, Moneytax and Amount columns into the total boxes.
    ''' UpdateTotalSummary runs first so the sums include the latest cell writes.
    ''' </summary>
    Sub CalcMoney()
        Try
            GridView.UpdateTotalSummary()
            Dim vTotaltrade As Decimal = 0
            Dim vTotaltax As Decimal = 0
            Dim vTotalamount As Decimal = 0
            vTotaltrade = Moneytrade.SummaryItem.SummaryValue
            vTotaltax = Moneytax.SummaryItem.SummaryValue
            vTotalamount = Amount.SummaryItem.SummaryValue

            TxtTotaltrade.Value = vTotaltrade

            TxtTotaltax.Value = vTotaltax

            TxtTotalamount.Value = vTotalamount

            ' A positive percent overrides the discount money: Amount 1000 at 5 percent gives 50
            ' and Totalall 950. At zero percent, the discount money already in the box is kept.
            If (TxtTotalreducepercent.Value > 0) Then
                TxtTotalreducemoney.Value = (TxtTotalamount.Value * TxtTotalreducepercent.Value) / 100
            End If

            TxtTotalall.Value = (vTotalamount - TxtTotalreducemoney.Value)

        Catch ex As Exception
            MessageBox.Show((mErrorMsg + ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Return
        Finally
            mChkLoop = True
        End Try
    End Sub


    ''' <summary>
    ''' Acts only while mChkLoop is True, so cell writes made by code with the flag cleared are
    ''' ignored. It always works on the focused row.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mRow As Integer = GridView.FocusedRowHandle
        If mChkLoop = True Then
            If e.Column.Name = "Acccode" Then
                ShowAcccode(e.Value)
            End If
            ' When ChkConditionEW answers "Y" (the quantity falls in the condition's first tier),
            ' the quantity factor becomes 1 and Sumprice equals Price as a flat charge. For
            ' "Quan", that call may also overwrite Price with the tier's Paymoney before Sumprice
            ' is computed.
            If e.Column.Name = "Quan" Then
                Dim mValue As Decimal = e.Value
                If ChkConditionEW(GridView.GetRowCellValue(mRow, GridView.Columns("Paytype")), "Quan", mValue) = "Y" Then
                    mValue = 1
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mValue * GridView.GetFocusedRowCellValue(GridView.Columns("Price")))
                ' GridCalctax runs after the tier check, and its Finally sets mChkLoop back to
                ' True.
                GridCalctax(mRow)
                CalcMoney()
            End If
            If e.Column.Name = "Price" Then
                Dim mQuan As Decimal = 0
                mQuan = GridView.GetFocusedRowCellValue(GridView.Columns("Quan"))
                ' Same tier check for a price edit, using the row's current quantity. Here the
                ' tier's price is not written back.
                If ChkConditionEW(GridView.GetRowCellValue(mRow, GridView.Columns("Paytype")), "Price", mQuan) = "Y" Then
                    mQuan = 1
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), e.Value * mQuan)
                GridCalctax(mRow)
                CalcMoney()
            End If
            If e.Column.Name = "Reduceitemmoney" Then
                GridCalctax(mRow)
                CalcMoney()
            End If

        End If
    End Sub

    Private Function SqlParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Adds a parameter to the shared myCmd through the provider-neutral CreateParameter, so the
    ''' same code serves all three providers. Callers clear Parameters before adding.
    ''' </summary>
    Private Sub AddSqlParam(ByVal mName As String, ByVal mParamValue As Object)
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mParamValue
        myCmd.Parameters.Add(mParam)
    End Sub

    ''' <summary>
    ''' Decides whether a quantity falls in the first tier of the card's water ("12") or electricity
    ''' ("13") condition. It reads the condition code from Arcardhead for TxtArcarddoc, then takes
    ''' the first View_condition row, in Items order, whose Beginquan to Endquan range contains
    ''' mValue. It returns "Y" only when that row's Items is 1; other pay types, a missing header or
    ''' no matching tier give "N".
    ''' </summary>
    Function ChkConditionEW(ByVal mPaytype As String, ByVal mChk As String, ByVal mValue As Decimal)
        ' A fresh connection and command of the provider chosen by myDatabasetype replace the
        ' shared fields on every call.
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
        Dim mSql As String = ""
        ' The flag is cleared here and is not set back anywhere in this function.
        mChkLoop = False

        Try
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            With myConn
                .ConnectionString = myStrConn
                .Open()
            End With
            'select สัญญา
            Dim mWatercondition As String = ""
            Dim mElectriccondition As String = ""
            Dim mWaterrate As Decimal = 0
            Dim mWoptioncode As String = ""
            Dim mRs As String = "N"
            If mPaytype = "12" Then
                mSql = "Select * From Arcardhead " 'select สัญญา
                mSql = mSql & " Where  Arcarddoc=" & SqlParamName("Arcarddoc") & " "
                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Parameters.Clear()
                    AddSqlParam("Arcarddoc", TxtArcarddoc.Text)
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                ' Read moves to the first row and HasRows tells whether there was one. An unknown
                ' card leaves the condition code empty for the tier query.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mWatercondition = mySqldr.Item("Watercondition")
                    mWaterrate = mySqldr.Item("Waterrate")
                End If
                mySqldr.Close()

                mSql = "Select * From View_condition Where Conditioncode=" & SqlParamName("Conditioncode") & " "
                mSql = mSql & " And Conditiontype='1' "
                ' mValue is placed in the SQL text as a range test, and only the first row
                ' returned is read.
                mSql = mSql & " And " & mValue & " Between Beginquan And Endquan  Order by Items "

                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Parameters.Clear()
                    AddSqlParam("Conditioncode", mWatercondition)
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mWoptioncode = mySqldr.Item("Conditionpaytype")
                    ' For a quantity edit, the tier's Paymoney becomes the row's Price, which the
                    ' caller then multiplies by the quantity factor.
                    If mChk = "Quan" Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                    End If
                    If mySqldr.Item("Items") = 1 Then
                        mRs = "Y"
                    Else
                        mRs = "N"
                    End If
                End If
                mySqldr.Close()
            ElseIf mPaytype = "13" Then
                mSql = "Select * From Arcardhead " 'select สัญญา
                mSql = mSql & " Where  Arcarddoc=" & SqlParamName("Arcarddoc") & " "
                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Parameters.Clear()
                    AddSqlParam("Arcarddoc", TxtArcarddoc.Text)
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then

                    mElectriccondition = mySqldr.Item("Electriccondition")
                    mWaterrate = mySqldr.Item("Electricrate")
                End If
                mySqldr.Close()

                mSql = "Select * From View_condition Where Conditioncode=" & SqlParamName("Conditioncode") & " "
                mSql = mSql & " And Conditiontype='2' " 'ไฟฟ้า
                mSql = mSql & " And " & mValue & " Between Beginquan And Endquan  Order by Items "

                With myCmd

                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Parameters.Clear()
                    AddSqlParam("Conditioncode", mElectriccondition)
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mWoptioncode = mySqldr.Item("Conditionpaytype")
                    If mChk = "Quan" Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Paymoney"))
                    End If
                    If mySqldr.Item("Items") = 1 Then
                        mRs = "Y"
                    Else
                        mRs = "N"
                    End If
                End If
                mySqldr.Close()
            End If

            myConn.Close()
            Return mRs
        Catch ex As Exception
            ' After the message the function returns Nothing, which the callers' comparison with
            ' "Y" treats as not matching.
            MessageBox.Show((mErrorMsg + ex.Message), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Function
        End Try

    End Function
End Class
