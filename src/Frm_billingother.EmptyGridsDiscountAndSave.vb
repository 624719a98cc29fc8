' Sets up the billing item grid, applies a customer's remaining reserve and deposit balances
' against the bill total, and sends saving to add or edit. SetTemp and ChkOtherdiscount each build
' a new connection for the provider chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). They
' store it in the shared form fields myConn, myAdapter, myCmd and mySqldr, so each call replaces
' whatever those fields held before. ChkOtherdiscount finishes by calling CalcMoney, so the
' balance fields are filled before totals are recalculated. SaveData is reached from the toolbar
' and checks status and permissions before dispatching.
Imports System.Data.OleDb
Imports MySql.Data

Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the Calccarddetail columns into the grid and then adds ten blank rows. mChkLoop is
    ''' False while this runs and is set back to True in Finally, whether or not loading fails.
    ''' </summary>
    Private Sub SetTemp()

        mChkLoop = False

        ' Only the values 0, 1 and 2 create a connection here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim mySql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This query supplies the column layout that the grid binds to. The ten rows the grid
            ' ends with are added in the loop below, not loaded from this query.
            mySql = "Select * From Calccarddetail Where Docno='XXXXBLANKXXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            Dim myDS As New DataSet
            myAdapter.Fill(myDS, "Calccarddetail")

            GridControl.DataSource = myDS.Tables("Calccarddetail")

            Dim mLoop As Integer

            ' 0 To 9 is inclusive, so the loop runs ten passes and adds ten rows.
            For mLoop = 0 To 9
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                ' Taxcalc defaults to "Y". Every other column starts as an empty string or 0, so
                ' later calculations never see missing cells.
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

                ' Starting another new row commits the one just filled in. Deleting the focused
                ' new row then removes this extra row, so each pass leaves exactly one filled row.
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
            Next

            ' Focuses the first of the ten rows.
            GridView.MoveFirst()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Totals received minus paid for the account in TxtArcarddoc from three ledgers: reserve,
    ''' insurance and deposit. It applies the reserve balance first and the deposit balance second
    ''' against TxtTotalamount. The insurance balance is only displayed.
    ''' </summary>
    Public Sub ChkOtherdiscount()

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mySql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mRdvreserve As Decimal = 0
            Dim mPayreserve As Decimal = 0
            Dim mReserveremain As Decimal = 0

            Dim mRdvinsure As Decimal = 0
            Dim mPayinsure As Decimal = 0
            Dim mInsureremain As Decimal = 0

            Dim mRdvdeposit As Decimal = 0
            Dim mPaydeposit As Decimal = 0
            Dim mDepositremain As Decimal = 0

            ' OleDb binds "?" placeholders by position, so the name passed to AddWithValue only
            ' matters for the other two providers.
            Dim mParam As String = If(myDatabasetype = 0, "?", "@Arcarddoc")

            mySql = "Select Sum(Recvreserve) AS Recvreserves,Sum(Payreserve) AS Payreserves  "
            mySql += " From Reservemoney Where Arcarddoc=" & mParam & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            End With

            mySqldr = myCmd.ExecuteReader

            ' A Sum query without GROUP BY returns one row even when nothing matches, but each Sum
            ' is then DBNull. The IsDBNull checks keep such a total at 0.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvreserves")) Then mRdvreserve = mySqldr("Recvreserves")
                If Not IsDBNull(mySqldr("Payreserves")) Then mPayreserve = mySqldr("Payreserves")
                mReserveremain = mRdvreserve - mPayreserve
            End If

            ' The reader must be closed before the same connection and command can run the next
            ' query.
            mySqldr.Close()

            ' The insurance remaining amount uses the same received-minus-paid pattern as the
            ' reserve.
            mySql = "Select Sum(Recvinsure) AS Recvinsures,Sum(Payinsure) AS Payinsures  "
            mySql += " From Insuremoney Where Arcarddoc=" & mParam & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            End With

            mySqldr = myCmd.ExecuteReader

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvinsures")) Then mRdvinsure = mySqldr("Recvinsures")
                If Not IsDBNull(mySqldr("Payinsures")) Then mPayinsure = mySqldr("Payinsures")
                mInsureremain = mRdvinsure - mPayinsure
            End If

            mySqldr.Close()

            ' The deposit remaining amount also uses the received-minus-paid pattern.
            mySql = "Select Sum(Recvdeposit) AS Recvdeposits,Sum(Paydeposit) AS Paydeposits  "
            mySql += " From Depositmoney Where Arcarddoc=" & mParam & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            End With

            mySqldr = myCmd.ExecuteReader

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Recvdeposits")) Then mRdvdeposit = mySqldr("Recvdeposits")
                If Not IsDBNull(mySqldr("Paydeposits")) Then mPaydeposit = mySqldr("Paydeposits")
                mDepositremain = mRdvdeposit - mPaydeposit
            End If

            mySqldr.Close()

            Dim mTotalamount As Decimal = 0

            mTotalamount = TxtTotalamount.Value

            ' Example: a total of 1000 with 300 reserve left sets reserve to 300 and leaves 700.
            ' With 1000 deposit left, deposit then becomes 700 and the remainder 0. A total of 200
            ' sets reserve to 200 and deposit to 0.
            If mTotalamount > mReserveremain Then
                TxtTotalreserve.Value = mReserveremain
                mTotalamount -= mReserveremain
            Else
                TxtTotalreserve.Value = mTotalamount
                mTotalamount = 0
            End If

            ' Only the amount still uncovered after the reserve is applied is charged against the
            ' deposit.
            If mTotalamount > mDepositremain Then
                TxtTotaldepositmoney.Value = mDepositremain
                mTotalamount -= mDepositremain
            Else
                TxtTotaldepositmoney.Value = mTotalamount
                mTotalamount = 0
            End If

            ' The insurance balance is rounded to 2 places for display and is not subtracted from
            ' the total.
            LbRemaininsure.Text = FormatNumber(Math.Round(mInsureremain, 2))

            ' Runs after TxtTotalreserve and TxtTotaldepositmoney are set, so it works with the
            ' new values.
            CalcMoney()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click

        ' The toolbar button does no checks of its own and hands everything to SaveData.
        SaveData()

    End Sub

    Private Sub SaveData()

        ' A status of "C" blocks saving completely.
        If mStatus = "C" Then Exit Sub

        ' Exits only when both the add flag and the edit flag are "N".
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        ' A result of "A" from ChkMode on the form caption adds a record. Any other result edits
        ' one.
        Select Case ChkMode(Me.Text)
            Case "A"
                AddData()
            Case Else
                EditData()
        End Select

    End Sub

End Class
