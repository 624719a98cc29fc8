' Sets up and saves the billing form's card detail. SetTemp binds the grid to Calccarddetail and
' adds ten default rows. ChkOtherdiscount sums reserve, insurance and deposit balances for the
' card document in TxtArcarddoc and applies reserve and deposit against the unpaid total. SaveData
' sends the save button to adding or editing. Every database method picks its provider from
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql) and reuses the shared fields myConn, myCmd,
' myAdapter and mySqldr, so each call builds them again before use.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    Private Sub SetTemp()

        ' mChkLoop stays False while the grid is filled and the Finally block sets it back to
        ' True, even when the load fails.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim strSql As String = ""

        Try
            With myConn
                ' The connection object was just created, so this close only matters if a provider
                ' hands back an open one; it keeps the later Open from failing on a connection
                ' that is already open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only the columns of Calccarddetail are used here, since the grid needs them to
            ' resolve the column names set below; the visible rows come from the loop.
            strSql = "Select * From Calccarddetail Where Docno='XXXXBLANKXXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            Dim ds As New DataSet
            myAdapter.Fill(ds, "Calccarddetail")
            GridControl.DataSource = ds.Tables("Calccarddetail")

            ' Each pass fills one new row with blanks, "Y" for Taxcalc and zeros for the numeric
            ' fields. The second AddNewRow moves focus off the filled row, and DeleteRow drops the
            ' freshly started empty row, so ten passes leave ten filled rows.
            For counter As Integer = 1 To 10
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
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
            Next
            ' The focus returns to the first row so entry starts at the top.
            GridView.MoveFirst()

            myConn.Close()

        Catch e As Exception
            MessageBox.Show(mErrorMsg & e.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The Finally block still runs after this Return, so mChkLoop is reset and the
            ' connection is closed.
            Return
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position with "?", while SqlClient and MySql bind by name. The SQL
    ''' text and the parameter that SetArcarddocParam adds must therefore match the provider.
    ''' </summary>
    Private Function ArcarddocMarker() As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@Arcarddoc"
    End Function

    ''' <summary>
    ''' CreateParameter returns a parameter of the same provider as myCmd. Clearing the collection
    ''' first keeps one parameter per query, even though the same command runs three queries in
    ''' ChkOtherdiscount.
    ''' </summary>
    Private Sub SetArcarddocParam()
        ' The parameter is typed as Object, so ParameterName and Value are resolved at run time
        ' for whichever provider's parameter type comes back.
        Dim prm As Object = myCmd.CreateParameter()
        prm.ParameterName = "@Arcarddoc"
        prm.Value = TxtArcarddoc.Text
        myCmd.Parameters.Clear()
        myCmd.Parameters.Add(prm)
    End Sub

    Public Sub ChkOtherdiscount()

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

        Dim strSql As String = ""
        Dim mUnpaid As Decimal
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim Sumrecvrsv As Decimal = 0
            Dim Sumpayrsv As Decimal = 0
            Dim Remainrsv As Decimal = 0

            Dim Sumrecvins As Decimal = 0
            Dim Sumpayins As Decimal = 0
            Dim Remainins As Decimal = 0

            Dim Sumrecvdep As Decimal = 0
            Dim Sumpaydep As Decimal = 0
            Dim Remaindep As Decimal = 0

            ' A SUM with no GROUP BY returns one row even when no rows match, but each sum is then
            ' NULL. The IsDBNull checks leave those totals at zero.
            strSql = "Select Sum(Recvreserve) AS Recvreserves,Sum(Payreserve) AS Payreserves  "
            strSql &= " From Reservemoney Where Arcarddoc=" & ArcarddocMarker() & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                ' This must follow the CommandText assignment, because the SQL already holds the
                ' placeholder that the parameter fills.
                Call SetArcarddocParam()
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Recvreserves")) Then
                        Sumrecvrsv = CDec(mySqldr.Item("Recvreserves"))
                    End If
                    If Not IsDBNull(mySqldr.Item("Payreserves")) Then
                        Sumpayrsv = CDec(mySqldr.Item("Payreserves"))
                    End If
                    ' Each remaining balance is received minus paid. For example, 800 received and
                    ' 300 paid leaves 500.
                    Remainrsv = Sumrecvrsv - Sumpayrsv
                End If
            End With
            ' The reader must be closed before the next ExecuteReader on the same connection.
            mySqldr.Close()

            strSql = "Select Sum(Recvinsure) AS Recvinsures,Sum(Payinsure) AS Payinsures  "
            strSql &= " From Insuremoney Where Arcarddoc=" & ArcarddocMarker() & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                Call SetArcarddocParam()
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Recvinsures")) Then
                        Sumrecvins = CDec(mySqldr.Item("Recvinsures"))
                    End If
                    If Not IsDBNull(mySqldr.Item("Payinsures")) Then
                        Sumpayins = CDec(mySqldr.Item("Payinsures"))
                    End If
                    Remainins = Sumrecvins - Sumpayins
                End If
            End With
            mySqldr.Close()

            strSql = "Select Sum(Recvdeposit) AS Recvdeposits,Sum(Paydeposit) AS Paydeposits  "
            strSql &= " From Depositmoney Where Arcarddoc=" & ArcarddocMarker() & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                Call SetArcarddocParam()
                mySqldr = .ExecuteReader
            End With

            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Recvdeposits")) Then
                        Sumrecvdep = CDec(mySqldr.Item("Recvdeposits"))
                    End If
                    If Not IsDBNull(mySqldr.Item("Paydeposits")) Then
                        Sumpaydep = CDec(mySqldr.Item("Paydeposits"))
                    End If
                    Remaindep = Sumrecvdep - Sumpaydep
                End If
            End With
            mySqldr.Close()

            mUnpaid = 0D
            ' Reserve is applied first and deposit second, each capped by both its balance and
            ' what is still unpaid. For example, total 1000 with a reduction of 100 leaves 900
            ' unpaid. A reserve balance of 500 fills 500 and leaves 400. A deposit balance of 300
            ' then fills 300, so 100 remains unpaid. With a reserve balance of 1200, the reserve
            ' takes all 900 and the deposit gets 0.
            mUnpaid = TxtTotalamount.Value - TxtTotalreducemoney.Value

            If mUnpaid > Remainrsv Then
                TxtTotalreserve.Value = Remainrsv
                mUnpaid = mUnpaid - Remainrsv
            Else
                TxtTotalreserve.Value = mUnpaid
                mUnpaid = 0D
            End If

            If mUnpaid > Remaindep Then
                TxtTotaldepositmoney.Value = Remaindep
                mUnpaid = mUnpaid - Remaindep
            Else
                TxtTotaldepositmoney.Value = mUnpaid
                mUnpaid = 0D
            End If

            ' The insurance balance is only shown in its label and is not applied to the unpaid
            ' amount.
            LbRemaininsure.Text = FormatNumber(Math.Round(Remainins, 2))
            LbRemainreserve.Text = FormatNumber(Math.Round(Remainrsv, 2))
            LbRemaindeposit.Text = FormatNumber(Math.Round(Remaindep, 2))

            ' CalcMoney runs after the reserve and deposit fields are set, so it sees the new
            ' values.
            Call CalcMoney()
            myConn.Close()

        Catch e As Exception
            MessageBox.Show(mErrorMsg & e.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Return
        End Try

    End Sub

    Private Sub ToolStripSave_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()

        ' A record whose mStatus is "C" is never saved.
        If mStatus = "C" Then
            Return
        End If

        ' Saving is blocked only when both add and edit rights are "N". If either right is
        ' allowed, the code goes on to the mode check.
        If mCanadd = "N" And mCanedit = "N" Then
            Return
        End If
        ' ChkMode reads the mode from the form caption. "A" goes to AddData and any other result
        ' goes to EditData.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub
End Class
