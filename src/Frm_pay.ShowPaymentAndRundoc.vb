' Loads an unbilled payment document into the form, and proposes the next document number for a
' new entry. ShowPay reads the Payhead row for a code, fills the header controls, and binds the
' Paydetail rows to the grid. It then fills the book labels from the matching Accdatahead row.
' Both routines rebuild the shared myConn and myCmd for the provider chosen by myDatabasetype (0
' OleDb, 1 SqlClient, 2 MySql), and reuse the shared reader mysqldr. mChkLoop is set to False
' while ShowPay loads and to True only when it finishes without an exception.
Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

#Region "Show"
    Sub ShowPay(ByVal SeekCode As String)
        Dim mSql As String

        ' An empty code returns at once, leaving the form and mChkLoop as they were.
        If SeekCode.Length = 0 Then Exit Sub
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        ' OleDb only supports positional "?" placeholders, while SqlClient and MySql match the
        ' named "@Docno". Each query here therefore binds exactly one parameter.
        Dim DocParam As String = If(myDatabasetype = 0, "?", "@Docno")

        mSql = ""
        Try
            With myConn : If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' Only heads with Billingstatus 'N' are found, so a billed document falls through to
            ' ClearText as if it did not exist.
            mSql = "Select * From  Payhead Where Docno=" & DocParam & " And Billingstatus = 'N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue(DocParam, SeekCode)
                .Connection = myConn : mysqldr = .ExecuteReader()
            End With

            ' Read is called before HasRows is checked. When there is no row, no Item is read and
            ' the form is cleared instead.
            mysqldr.Read()
            Dim Idcard As String = "" : Dim Billingname As String = ""
            Dim Bhead As String = ""

            If mysqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                TxtDocno.Text = mysqldr.Item("Docno")
                TxtDays.DateTime = mysqldr.Item("Days")
                TxtTimes.Time = mysqldr.Item("Times")

                TxtRefdoc.Text = mysqldr.Item("Refdoc")
                ' Doctype, Saletype and Taxtype are stored 1-based, while the combo indexes are
                ' 0-based. For example, a stored Doctype of 1 selects index 0.
                ComboDoctype.SelectedIndex = CInt(mysqldr.Item("Doctype")) - 1
                TxtDoccode.Text = mysqldr.Item("Doccode")
                TxtDoctitle.Text = mysqldr.Item("Doctitle")
                TxtDocname.Text = mysqldr.Item("Docname")
                TxtDocaddr1.Text = mysqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mysqldr.Item("Docaddr2")
                TxtDoctel.Text = mysqldr.Item("Doctel")
                TxtDocfax.Text = mysqldr.Item("Docfax")
                TxtDocemail.Text = mysqldr.Item("Docemail")
                TxtDocidcard.Text = mysqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mysqldr.Item("Docbranchcode")
                ComboSaletype.SelectedIndex = CInt(mysqldr.Item("Saletype")) - 1
                TxtDateline.DateTime = mysqldr.Item("Dateline")
                ComboTaxtype.SelectedIndex = CInt(mysqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mysqldr.Item("Totaltrade")
                TxtComments.Text = mysqldr.Item("Comments")
                TxtTaxrate.Value = mysqldr.Item("Taxrate")
                TxtTotaltrade.Value = mysqldr.Item("Totaltrade")
                TxtTotaltax.Value = mysqldr.Item("Totaltax")
                TxtTotalreducepercent.Value = mysqldr.Item("Totalreducepercent")
                TxtTotalreducemoney.Value = mysqldr.Item("Totalreducemoney")
                TxtTotalamount.Value = mysqldr.Item("Totalamount")
                TxtTotalall.Value = mysqldr.Item("Totalall")

                ' The reader must be closed before the adapter and myCmd reuse the same open
                ' connection, because providers allow one open reader per connection.
                mysqldr.Close()

                ''CALDAT
                mSql = "Select * From  Paydetail Where Docno=" & DocParam & " "
                mSql = mSql & " Order by Items,Acccode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                ' The detail query is keyed on the Docno just loaded into TxtDocno, not on
                ' SeekCode.
                myAdapter.SelectCommand.Parameters.AddWithValue(DocParam, TxtDocno.Text)

                Dim ds As DataSet = New DataSet
                ' Fill runs on the already open connection and leaves it open for the Accdatahead
                ' query that follows.
                myAdapter.Fill(ds, "Paydetail")
                GridControl.DataSource = ds.Tables("Paydetail")
                ''CALDAT

                ''CALHEAD
                mSql = "Select * From Accdatahead Where Refdoc=" & DocParam & " And Accstatus ='N' "
                ' myCmd is reused here, so its parameters are cleared before the Accdatahead
                ' lookup by Refdoc.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Parameters.Clear()
                    .Parameters.AddWithValue(DocParam, SeekCode)
                    .Connection = myConn : mysqldr = .ExecuteReader()
                End With

                mysqldr.Read()
                ' The book labels are only updated when an accounting head exists. Otherwise they
                ' keep their previous text.
                If mysqldr.HasRows = True Then
                    LbBookcode.Text = mysqldr.Item("Bookcode")
                    LbBookdes.Text = mysqldr.Item("Bookdes")
                    LbBookname.Text = mysqldr.Item("Bookname")
                    LbBookacc.Text = mysqldr.Item("Bookacc")

                End If
                ''CALHEAD
            Else
                ClearText()
            End If
            ' This closes whichever reader is current: the Accdatahead reader after a hit, or the
            ' Payhead reader after a miss.
            mysqldr.Close()
            myConn.Close()
            mChkLoop = True

        Catch ex As Exception
            ' On any failure the connection is closed and mChkLoop stays False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Rundoc"
    ''' <summary>
    ''' The title is switched to Add mode and mChkrundoc is set to "Y" before a number is generated.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    Private Sub Rundoc()
        Dim mSql As String

        ' When myRunDoc is "N", automatic numbering is off and TxtDocno is left untouched.
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSql = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only the first row of the Docno table is used. It holds the payment prefix and the
            ' last run number.
            mSql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn : mysqldr = .ExecuteReader()
            End With

            mysqldr.Read()
            If mysqldr.HasRows = True Then
                ' For example, if Paydocrun is 41, then 42 is passed to RunDigit and its result is
                ' appended to the trimmed Paydocref. Rundoc only reads the counter and does not
                ' write it back.
                TxtDocno.Text = Trim(mysqldr.Item("Paydocref")) & RunDigit(mysqldr.Item("Paydocrun") + 1)
            End If

            mysqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
#End Region

End Class
