' Loads one calculation card into the form for editing. ShowCalccard opens a connection of the
' kind chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL) and reads the header row with a
' parameterised query. It copies the header's fields into the controls, then fills the grid with
' the detail rows over the same open connection. If no matching header exists, ClearText empties
' the form. The two toolbar handlers only pass a mode letter to PrintData.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    Public Sub ShowCalccard(ByVal SeekCode As String)
        Dim ds As DataSet
        Dim Sqlstr As String

        ' An empty code returns at once, leaving the form and the connection untouched.
        If SeekCode.Length = 0 Then Exit Sub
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
        Sqlstr = ""
        ' OleDb binds by position through "?", so the name is ignored there. SQL Server and MySQL
        ' bind by name, so "@Docno" must match the parameter added below.
        Dim mParam As String = If(myDatabasetype = 0, "?", "@Docno")

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only headers whose Calccardstatus is 'N' are loaded. A card with any other status
            ' counts as not found and takes the ClearText branch.
            Sqlstr = "Select * From  Calccardhead Where Docno=" & mParam & " And Calccardstatus = 'N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sqlstr
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekCode)
                mySqldr = .ExecuteReader
            End With

            ' The result of Read is not checked. HasRows decides the branch, so with no rows the
            ' Item calls are never reached.
            mySqldr.Read()

            Dim mDocno As String = ""
            Dim mDatename As String = ""
            Dim mDoctile As String = ""

            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                ' Payitem is treated as a year-month string: characters 1–4 go to TxtYear, and
                ' characters 6–7 give the month. For example, "03" there selects ComboMonth index
                ' 2.
                ComboMonth.SelectedIndex = CInt(Mid(mySqldr.Item("Payitem"), 6, 2)) - 1
                TxtYear.Text = Mid(mySqldr.Item("Payitem"), 1, 4)
                TxtDateline.DateTime = mySqldr.Item("Dateline")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtRoomname.Text = mySqldr.Item("Roomname")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' Taxtype is stored one-based and the combo index is zero-based, so a stored 1
                ' selects the first entry.
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")
                ' The pattern adds digit grouping and two decimals, so 1234.5 shows as 1,234.50.
                LbRemainreserve.Text = Format(mySqldr.Item("Totalreserve"), "##,##0.00")
                LbRemaindeposit.Text = Format(mySqldr.Item("Totaldepositmoney"), "##,##0.00")
                LbRemaininsure.Text = Format(mySqldr.Item("Totalinsure"), "##,##0.00")
                TxtTotalreducepercent.Value = mySqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mySqldr.Item("Totalreducemoney")
                TxtTotalall.Value = mySqldr.Item("Totalall")
                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader is closed before the adapter runs on the same connection, since a
                ' connection with an open reader may refuse another command.
                mySqldr.Close()

                Sqlstr = "Select * From  Calccarddetail Where Docno=" & mParam & " "
                Sqlstr = Sqlstr & " Order by Items,Acccode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(Sqlstr, CType(myConn, OleDbConnection))
                        ' The detail rows are keyed on TxtDocno, which has just been set from the
                        ' header's Docno.
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(Sqlstr, CType(myConn, SqlConnection))
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(Sqlstr, CType(myConn, MySqlConnection))
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                End Select

                ds = New DataSet
                ' Fill leaves an already open connection open, so the connection is closed
                ' explicitly afterwards.
                myAdapter.Fill(ds, "Calccarddetail")
                GridControl.DataSource = ds.Tables("Calccarddetail")
            Else
                ClearText()
            End If

            ' Closing an already closed reader does nothing, so both branches can share this step.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' Any error, such as a column value that cannot be converted for its control, is shown
            ' after mErrorMsg, and the connection is then closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The letters "D" and "P" select the action inside PrintData.
    ''' </summary>
    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

End Class
