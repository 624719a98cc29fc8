' Produces a report for one document number, either previewed or opened in the Stimulsoft
' designer. It checks the permission flags, opens a connection built for the active database type
' and fills a DataSet with rows matching TxtArcarddoc.Text. When ChkPrinttype is checked, only the
' header table is read and the rent, water and electric amounts are written out as Thai and
' English words. Otherwise the visible tab chooses the layout, and the header plus seven detail
' tables are loaded. Company, user and birthday values go into report variables, and each
' successful run writes an access-log entry inside a transaction on the same connection.
' Connection, command, adapter and transaction objects are form-level fields shared with other
' code.
Imports Stimulsoft.Report

Partial Public Class Frm_arcard
    Inherits Form

#Region "Print Data"
    ''' <summary>
    ''' Passing "P" previews the report and logs action "P". Any other value opens the designer and
    ''' logs "S". Both paths load the same data.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mSql As String
        Dim myReportFile As String
        Dim mDocParam As String
        Dim myTran As OleDb.OleDbTransaction
        Dim myTran_sqlserver As SqlClient.SqlTransaction
        Dim myTran_mysql As MySql.Data.MySqlClient.MySqlTransaction


        ' The permission check runs before any connection is made. A flag of "N" returns silently,
        ' with no message and no log entry.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Type 0 is OleDb, 1 is SQL Server and 2 is MySQL. The objects created here must match the
        ' adapters and SaveLog helper chosen further down for the same type.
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

        Dim myReport As New StiReport
        myReportFile = ""
        mSql = ""
        ' OleDb binds placeholders by position and takes "?", while the other two providers bind
        ' by name. The parameter is always added as "@Arcarddoc"; OleDb ignores that name and
        ' matches it to the single "?".
        mDocParam = If(myDatabasetype = 0, "?", "@Arcarddoc")

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection's ConnectionString cannot be changed while it is open, so a
                ' leftover open connection is closed before being reconfigured.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Checked selects the contract layout, which needs only the header table plus computed
            ' text columns. Unchecked selects a tab-dependent layout with all detail tables.
            If ChkPrinttype.Checked Then
                myReportFile = myReportPath & "\Rep_arcardcontract.mrt"
                ' Docname is selected six times under new aliases only to reserve six extra
                ' columns in the filled table. The loop below overwrites each of them with
                ' amount-in-words text, which the contract layout reads.
                mSql = "Select Arcardhead.*, Docname As Thaibaht, Docname As WaterThaibaht, Docname As ElectricThaibaht, "
                mSql = mSql & "  Docname As Engbaht, Docname As WaterEngbaht, Docname As ElectricEngbaht "
                mSql = mSql & " From Arcardhead Where Arcarddoc=" & mDocParam & " "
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
                ' The document number is passed as the raw textbox string, so an empty textbox
                ' simply matches no header rows.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                Dim LedgerDataSet As New DataSet


                myAdapter.Fill(LedgerDataSet, "Arcardhead")

                ' The empty-result check applies only to preview. Design mode continues with an
                ' empty table so the layout can still be edited.
                If mChkprintdata = "P" Then
                    If LedgerDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim mamount As Decimal
                Dim mwateramount As Decimal
                Dim melectricamount As Decimal
                ' Each header row is processed on its own. Type "2" selects the fixed rate; any
                ' other type selects the ordinary rate. For example, Watertype "2" with
                ' Waterfixrate 300 gives mwateramount 300, while Watertype "1" uses Waterrate
                ' instead. A DBNull in any amount column cannot convert to Decimal, and the
                ' resulting exception ends in the Catch message.
                For i As Integer = 0 To LedgerDataSet.Tables("Arcardhead").Rows.Count - 1
                    mamount = 0
                    mwateramount = 0
                    melectricamount = 0
                    mamount = LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Rentmoney")
                    If LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Watertype") = "2" Then
                        mwateramount = LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Waterfixrate")
                    Else
                        mwateramount = LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Waterrate")
                    End If

                    If LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Electrictype") = "2" Then
                        melectricamount = LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Electricfixrate")
                    Else
                        melectricamount = LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Electricrate")
                    End If

                    ' Each of the three amounts gets a Thai-words value and an English-words
                    ' value. The English conversion receives the main and sub currency names so
                    ' both units can be spelled out.
                    LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Thaibaht") = ThaiBaht(mamount)
                    LedgerDataSet.Tables("Arcardhead").Rows(i).Item("WaterThaibaht") = ThaiBaht(mwateramount)
                    LedgerDataSet.Tables("Arcardhead").Rows(i).Item("ElectricThaibaht") = ThaiBaht(melectricamount)
                    LedgerDataSet.Tables("Arcardhead").Rows(i).Item("Engbaht") = EngBaht(mamount, myMainCurrency, mySubCurrency)
                    LedgerDataSet.Tables("Arcardhead").Rows(i).Item("WaterEngbaht") = EngBaht(mwateramount, myMainCurrency, mySubCurrency)
                    LedgerDataSet.Tables("Arcardhead").Rows(i).Item("ElectricEngbaht") = EngBaht(melectricamount, myMainCurrency, mySubCurrency)
                Next



                ' The layout is compiled before any variable is assigned, because the indexer sets
                ' variables on the compiled report. Assigning them before Compile would not reach
                ' the compiled instance.
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myReportFile)
                myReport.Compile()

                ' These company details and the current user name appear on every layout as report
                ' variables, not as data columns.
                myReport("Companyname") = myCompanyName
                myReport("Companytax") = myCompanyTax
                myReport("Companytel") = myCompanyTel
                myReport("Companyfax") = myCompanyFax
                myReport("Companybranchcode") = myCompanyBranchcode
                myReport("Companymail") = myCompanyMail
                myReport("Companyweb") = myCompanyWeb
                myReport("Printname") = myUserName


                ' Birthday is called four times on the same textbox text, once for each part: "Y"
                ' year, "M" month, "D" day and "A" the whole value.
                myReport("Yearbirthday") = Birthday(TxtDocbirthday.Text, "Y")
                myReport("Monthbirthday") = Birthday(TxtDocbirthday.Text, "M")
                myReport("Daybirthday") = Birthday(TxtDocbirthday.Text, "D")
                myReport("Birthday") = Birthday(TxtDocbirthday.Text, "A")

                ' RegData exposes every table under the name it was given in Fill, so the layout's
                ' data sources must use exactly those names.
                myReport.RegData(LedgerDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            Else
                ' A tab page reports Visible only while it is the selected page, which makes the
                ' selected tab choose the layout. Tabs 1 and 2 share one layout. If no listed tab
                ' is visible, myReportFile stays empty, Load fails and the Catch shows the error.
                If TabPage1.Visible Or TabPage2.Visible Then
                    myReportFile = myReportPath & "\Rep_arcard.mrt"
                ElseIf TabPage3.Visible Then
                    myReportFile = myReportPath & "\Rep_arcardwaterelectric.mrt"
                ElseIf TabPage4.Visible Then
                    myReportFile = myReportPath & "\Rep_arcarddetail.mrt"
                ElseIf TabPage5.Visible Then
                    myReportFile = myReportPath & "\Rep_arcardinroom.mrt"
                ElseIf TabPage6.Visible Then
                    myReportFile = myReportPath & "\Rep_arcardmaintain.mrt"
                ElseIf TabPage7.Visible Then
                    myReportFile = myReportPath & "\Rep_arcardinsure.mrt"
                ElseIf TabPage8.Visible Then
                    myReportFile = myReportPath & "\Rep_arcarddeposit.mrt"
                End If
                ' All eight tables are loaded whichever layout was chosen, so any layout can bind
                ' to any of them. Each query builds a new adapter in myAdapter, but all of them
                ' share the one open connection and the same document parameter.
                mSql = "Select * From Arcardhead Where Arcarddoc=" & mDocParam & " "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                Dim LedgerDataSet As New DataSet


                ' Each Fill adds a separately named table to the same DataSet rather than
                ' replacing earlier results.
                myAdapter.Fill(LedgerDataSet, "Arcardhead")

                mSql = "Select * From Arcardroommoney Where Arcarddoc=" & mDocParam & " "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                ' Room-money rows for the document go into their own table, next to the header.
                myAdapter.Fill(LedgerDataSet, "Arcardroommoney")



                mSql = "Select * From Arcardwater Where Arcarddoc=" & mDocParam & "  "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                ' Water rows are stored as table "Arcardwater"; the electric rows below use the
                ' same pattern.
                myAdapter.Fill(LedgerDataSet, "Arcardwater")

                mSql = "Select * From Arcardelectric Where Arcarddoc=" & mDocParam & "  "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                myAdapter.Fill(LedgerDataSet, "Arcardelectric")

                mSql = "Select * From Arcarddetail Where Arcarddoc=" & mDocParam & " "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                ' Detail lines are filled under "Arcarddetail", matching the name used in the SQL.
                myAdapter.Fill(LedgerDataSet, "Arcarddetail")


                mSql = "Select * From Arcardinroom Where Arcarddoc=" & mDocParam & " "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                ' In-room rows follow, then complaint and maintenance rows, all keyed by the same
                ' Arcarddoc value.
                myAdapter.Fill(LedgerDataSet, "Arcardinroom")

                mSql = "Select * From Arcomplain Where Arcarddoc=" & mDocParam & " "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                ' Complaint rows are stored under their source table name, "Arcomplain".
                myAdapter.Fill(LedgerDataSet, "Arcomplain")

                mSql = "Select * From Maintainroom Where Arcarddoc=" & mDocParam & " "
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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                ' Maintenance rows are read from Maintainroom but filtered by the same document
                ' number.
                myAdapter.Fill(LedgerDataSet, "Maintainroom")


                ' In this branch the header check runs only after all detail tables have been
                ' queried. A missing header therefore still costs seven queries before the warning
                ' appears.
                If mChkprintdata = "P" Then
                    If LedgerDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' Load, compile and variable setup repeat the contract branch, so any change to
                ' the variables must be made in both places.
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myReportFile)
                myReport.Compile()

                myReport("Companyname") = myCompanyName
                myReport("Companytax") = myCompanyTax
                myReport("Companytel") = myCompanyTel
                myReport("Companyfax") = myCompanyFax
                myReport("Companybranchcode") = myCompanyBranchcode
                myReport("Companymail") = myCompanyMail
                myReport("Companyweb") = myCompanyWeb
                myReport("Printname") = myUserName

                myReport("Yearbirthday") = Birthday(TxtDocbirthday.Text, "Y")
                myReport("Monthbirthday") = Birthday(TxtDocbirthday.Text, "M")
                myReport("Daybirthday") = Birthday(TxtDocbirthday.Text, "D")
                myReport("Birthday") = Birthday(TxtDocbirthday.Text, "A")

                ' Every filled table is registered here, including the ones the chosen layout
                ' never uses.
                myReport.RegData(LedgerDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If


            ' Logging starts only after Show or Design has returned without error. A failure while
            ' building the report therefore leaves no log entry. The transaction is kept in the
            ' shared myTr field and given to the helper together with myCmd.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Select Case myDatabasetype
                Case 0
                    ' The SaveLog helper is chosen by database type to match the provider objects
                    ' created at the start. The code passed to it repeats the print/design
                    ' distinction from the parameter.
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtArcarddoc.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtArcarddoc.Text, "S", "", myConn, myCmd, myTr)
                    End If

                Case 1
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcarddoc.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcarddoc.Text, "S", "", myConn, myCmd, myTr)
                    End If

                Case 2
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcarddoc.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcarddoc.Text, "S", "", myConn, myCmd, myTr)
                    End If

            End Select

            ' The commit makes the log entry permanent before the connection closes. An error
            ' inside the helper skips the commit and goes straight to Catch.
            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            ' Every failure here, whether connecting, filling, loading, compiling or logging, is
            ' reported with the same prefixed message and is not rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally also runs after the early Exit Sub calls. It restores the cursor and closes
            ' the connection again, which is harmless because closing an already closed ADO.NET
            ' connection has no effect.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub



#End Region


End Class
