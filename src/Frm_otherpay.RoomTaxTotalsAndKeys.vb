' Loads an open account header (by card document or by room code) into the form's customer fields
' and tax settings, then recalculates every grid row's trade, tax and amount and refreshes the
' totals. Each row is worked out by GridCalctax using CalcTax and the selected tax type, and
' CalcMoney then copies the grid's column summaries into the total boxes, so it must run after all
' rows are updated. Loading a record and changing the tax type both run that row loop followed by
' CalcMoney. Key handlers turn Enter and the arrow keys into tab navigation and map function keys
' to form actions.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL) with
    ''' myStrConn. It searches rows with Cardstatus 'N', matching mSeekcode on Arcarddoc when mType
    ''' is "Card" and on Roomcode for any other value. Only the first matching row is read, and any
    ''' error is shown in a message box.
    ''' </summary>
    Private Sub ShowRoomcode(ByVal mSeekcode As String, ByVal mType As String)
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

        Dim mSQL As String = ""
        Dim mSQLDR As OleDbDataReader
        Dim mSQLDRsql As SqlDataReader
        Dim mSQLDRms As MySqlDataReader
        Dim mRow As Integer

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mParamMark As String = "@Seekcode"
            ' OleDb binds parameters by position with "?", so the name set below only matters for
            ' the SQL Server and MySQL providers, which match "@Seekcode" by name.
            If myDatabasetype = 0 Then mParamMark = "?"

            ' The focused row is read before the query. All rows are recalculated below with the
            ' account's tax settings.
            mRow = (GridView.FocusedRowHandle)
            mSQL = "Select *  From Arcardhead  Where Cardstatus ='N' "
            If mType = "Card" Then
                mSQL = mSQL & " And Arcarddoc=" & mParamMark & " "
            Else
                mSQL = mSQL & " And Roomcode=" & mParamMark & " "
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                ' The parameter is created through the command and held as Object, so the same
                ' lines work for whichever provider was chosen above.
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Seekcode"
                mParam.Value = mSeekcode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With

            ' If nothing matches, the fields keep their earlier values, but the rows below are
            ' still recalculated with the current tax settings.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocwebsite.Text = mySqldr.Item("Docwebsite")
                ' Taxtype is stored 1-based and the combo is 0-based, so 1 selects index 0 (tax
                ' included) and 2 selects index 1 (tax excluded). Changing the index fires
                ' ComboTaxtype_SelectedIndexChanged before the new rate is set, so the loop below
                ' repeats the work with the loaded rate.
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
            End If
            mySqldr.Close()

            ' This runs after the reader is closed, so the rows and totals reflect the loaded tax
            ' type and rate.
            For xRow As Integer = 0 To GridView.RowCount - 1
                GridCalctax(xRow)
            Next
            CalcMoney()


            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub


    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged

    End Sub


    ''' <summary>
    ''' UpdateTotalSummary makes the summaries reflect cell values just written by GridCalctax
    ''' before they are read. mChkLoop is set back to True in Finally, even on error.
    ''' </summary>
    Public Sub CalcMoney()
        Try
            ''''''Gridview_update
            Me.GridView.UpdateTotalSummary()

            Dim mMoneydebitAmt, mMoneytaxAmt, mAmountAmt As Decimal

            mMoneydebitAmt = 0
            mMoneytaxAmt = 0
            mAmountAmt = 0

            ''''''Gridview_sum
            mMoneydebitAmt = Moneytrade.SummaryItem.SummaryValue
            mMoneytaxAmt = Moneytax.SummaryItem.SummaryValue
            mAmountAmt = Amount.SummaryItem.SummaryValue

            Me.TxtTotaltrade.Value = mMoneydebitAmt
            Me.TxtTotaltax.Value = mMoneytaxAmt
            Me.TxtTotalamount.Value = mAmountAmt

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Tax type "1" takes the tax out of a price that already includes it: 107 at 7% gives
    ''' 107*7/107 = 7.00. Type "2" adds tax on top: 100 at 7% gives 7.00. Any other type gives 0.
    ''' The result is rounded to 2 decimals, and because no return type is declared, it is returned
    ''' as Object.
    ''' </summary>
    Public Function CalcTax(ByVal mMoneycalc As Decimal, ByVal mTaxtype As String, ByVal mTaxrate As Decimal)
        Dim mTaxcalc As Decimal
        mTaxcalc = 0

        If mTaxtype = "1" Then
            mTaxcalc = (mMoneycalc * mTaxrate) / (100 + mTaxrate)
        ElseIf mTaxtype = "2" Then
            mTaxcalc = (mMoneycalc * mTaxrate) / 100
        Else
            mTaxcalc = 0
        End If

        ''''''Round mTaxcalc
        Return Math.Round(mTaxcalc, 2)
    End Function

    ''' <summary>
    ''' Each row's split depends on the tax type, so all rows and then the totals are redone.
    ''' </summary>
    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged

        For xRow As Integer = 0 To GridView.RowCount - 1
            GridCalctax(xRow)
        Next

        CalcMoney()

    End Sub

    ''' <summary>
    ''' mItem is a grid row handle. The net value is Sumprice minus Reduceitemmoney. Only rows with
    ''' Taxcalc "Y" are taxed. With tax included, a net of 107 at 7% gives trade 100, tax 7 and
    ''' amount 107. With tax excluded, a net of 100 gives trade 100, tax 7 and amount 107. mChkLoop
    ''' stays False while the cells are written.
    ''' </summary>
    Public Sub GridCalctax(ByVal mItem As Integer)
        mChkLoop = False


        Try

            Dim mNettrade, mMoneytax, mMoneytrade, mNetamount As Decimal

            mNettrade = 0
            mMoneytax = 0
            mMoneytrade = 0
            mNetamount = 0

            mNettrade = GridView.GetRowCellValue(mItem, GridView.Columns("Sumprice")) - GridView.GetRowCellValue(mItem, GridView.Columns("Reduceitemmoney"))

            If GridView.GetRowCellValue(mItem, GridView.Columns("Taxcalc")) = "Y" Then
                ''''''Calc Tax
                mMoneytax = CalcTax(mNettrade, Mid(ComboTaxtype.Text, 1, 1), TxtTaxrate.Value)

                If ComboTaxtype.SelectedIndex = 0 Then ''''''Include tax 
                    mMoneytrade = mNettrade - mMoneytax
                    mNetamount = mNettrade
                ElseIf ComboTaxtype.SelectedIndex = 1 Then ''''''Exclude tax
                    mMoneytrade = mNettrade
                    mNetamount = mNettrade + mMoneytax
                Else
                    mMoneytrade = 0
                    mNetamount = mNettrade
                End If
            Else ''''''Not Calc Tax
                ' Untaxed rows report a trade value of 0, so the trade total counts only taxed
                ' rows.
                mMoneytax = 0
                mMoneytrade = 0
                mNetamount = mNettrade
            End If

            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytrade"), Math.Round(mMoneytrade, 2))
            GridView.SetRowCellValue(mItem, GridView.Columns("Moneytax"), Math.Round(mMoneytax, 2))
            GridView.SetRowCellValue(mItem, GridView.Columns("Amount"), Math.Round(mNetamount, 2))

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try

    End Sub


    ''' <summary>
    ''' Opens the discount dialog prefilled with the focused row's current discount. It is shown as
    ''' a percent when Reduceitempercent is above 0, otherwise as money, and myFormParameterStrC
    ''' carries that mode. Price*Quan is passed as the base amount. The results come back through
    ''' myFormParameterStrA (money) and myFormParameterStrB (percent).
    ''' </summary>
    Private Sub RpReduce_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduce.ButtonClick
        Dim objReduce As New Frm_calcreduce
        objReduce.Location = New Point(159, 101)

        ''''''Show parameter
        If Me.GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            objReduce.Calc.Text = Me.GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            objReduce.Calc.Text = Me.GridView.GetFocusedRowCellValue("Reduceitemmoney")
            myFormParameterStrC = "$"
        End If

        ''''''Value Multi Price*Quan
        objReduce.TxtAmount.Value = Me.GridView.GetFocusedRowCellValue("Price") * Me.GridView.GetFocusedRowCellValue("Quan")
        objReduce.ShowDialog(Me)
        objReduce.Dispose()

        ' An empty myFormParameterStrA leaves the row's discount unchanged. Otherwise both values
        ' go through CDec, which throws if they are not numeric.
        If myFormParameterStrA.Length > 0 Then
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If

        Me.KeyPreview = False
    End Sub


    Private Sub Frm_otherpay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move
            ' back.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim objFrm_Language As New Frm_language
                objFrm_Language.Location = New Point(myScreenX, myScreenY)
                objFrm_Language.ShowDialog()
                objFrm_Language.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_otherpay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' here to keep it from reaching the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

End Class
