Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports System.Collections.Generic
Partial Public Class Frm_reparcardremain
    Inherits System.Windows.Forms.Form

#Region "PrintData"
    ''' <summary>
    ''' Builds the dataset for each checked report option. When mChkprintdata is "P" it opens the
    ''' report in the viewer; any other value opens the designer. An "N" in mCanprint or mCandesign
    ''' ends the call silently for the matching mode.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Print mode checks mCanprint and every other value of mChkprintdata checks mCandesign.
        ' Only the exact text "N" blocks the call; any other value, including an empty string,
        ' lets it go on. Both checks run before a connection is made, so a blocked call opens
        ' nothing and leaves the cursor as it was.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any other value leaves myConn as it was. The
        ' same number picks the adapter type below and the placeholder style in SqlParam.
        Select Case myDatabasetype
            ' A new connection object is assigned on every call for types 0 to 2. A new connection
            ' starts closed, so the State check before Open only has an effect when myDatabasetype
            ' is outside 0 to 2 and the earlier object is kept.
            Case 0
                myConn = New OleDb.OleDbConnection

            Case 1
                myConn = New SqlClient.SqlConnection

            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        ' This one StiReport instance serves the whole call. Each checked option calls Load on it
        ' with its own .mrt file, then sets its variables and data before showing it.
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim myFile, mySTR As String
        ' i counts the four type codes in the sum loops, a walks list rows, and X walks rows in
        ' the invoice and group options.
        Dim i, a, X As Integer
        ' Values read from the current result row. mCalccard keys the per-type sums, and the
        ' overdue-count option copies myStay, myFile and mArcard into the rows it builds by hand.
        Dim myStay, mArcard, mCalccard As String
        ' The row being built by hand in the options that fill their report table one row at a
        ' time instead of by a single Fill.
        Dim myRow As DataRow
        ' Values waiting to be bound to the next statement. SqlParam appends to this list while
        ' the SQL text is built, and SetSqlParams binds the values and then empties the list.
        ' Every statement in this method therefore follows the same order: build the text, bind,
        ' then execute.
        Dim myParams As New List(Of Object)
        Try
            Cursor.Current = Cursors.WaitCursor

            ' ConnectionString cannot be changed while the connection is open, so an earlier open
            ' session is closed first.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                ' myStrConn is applied on each call, so a changed connection setting takes effect
                ' the next time any report is run from this form.
                .ConnectionString = myStrConn
                ' The connection is opened once here and stays open through every checked option.
                ' Fill leaves an already open connection open, and the readers in the loops need
                ' it open.
                .Open()
            End With


            ' Each option is its own If block, not an ElseIf. If more than one option were
            ' checked, each would build and show its report in turn on the same open connection.
            If RadioButton01.Checked = True Then
                ' Due-date list: each unpaid item (Paystatus 'N') of View_arcard whose Dateline
                ' falls in the picked range gives one report row, with four zero columns for the
                ' per-type amounts.
                mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                ' Multiplying by zero makes placeholder columns with Totalpaymoney's numeric type
                ' and a value of zero. The per-type sums below can then be stored in them.
                mySTR = mySTR & "(Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                mySTR = mySTR & "From View_arcard "
                mySTR = mySTR & "Where Paystatus= 'N' "
                ' Only the date part of both pickers is used, giving an inclusive range on
                ' Dateline. The date literals come from SeekDate and are placed in the text, not
                ' bound, so they do not use up parameter numbers.
                mySTR = mySTR & "And Dateline between " & SeekDate(Me.TxtDays.DateTime.Date) & " And " & SeekDate(Me.TxtEndday.DateTime.Date) & " "
                ' Index 0 of the status list applies no status filter. Any other entry filters on
                ' its first character.
                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    ' SqlParam appends the status letter to myParams and returns its placeholder.
                    ' That is "?" for OleDb, or "@p0" for the other types because this is the only
                    ' bound value in the statement.
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If

                ' Sorting by date, then room, document and item, fixes the order in which the
                ' report receives its rows.
                mySTR = mySTR & "Order By Dateline,Roomcode,Arcarddoc,Payitem "

                ' The adapter is chosen by the same number as the connection. For a value outside
                ' 0 to 2 no adapter is created here, and myAdapter keeps whatever it held before.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                ' Binds the status letter, if one was added, to the adapter's select command. It
                ' also empties myParams before the per-row sum queries start adding their own
                ' values.
                SetSqlParams(myAdapter.SelectCommand, myParams)


                Dim mySet As New DataSet
                ' Fill creates a table named View_arcard in the new dataset with one row per
                ' result row. The connection is already open, so Fill leaves it open for the
                ' readers that follow.
                myAdapter.Fill(mySet, "View_arcard")

                '-----------------------------

                If mChkprintdata = "P" Then
                    ' Only print mode stops on an empty result. Design mode goes on, so the
                    ' designer opens with the columns but no rows. Exit Sub inside Try still runs
                    ' Finally, which restores the cursor and closes the connection.
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        ' mNotFoundMsg is the only feedback given, and no report is loaded for
                        ' this option.
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '-----------------------------

                ProgressBar.Visible = True
                ' Resetting the range here keeps bar progress from an earlier checked option out
                ' of this one.
                ProgressBar.Minimum = 0
                ' Maximum equals the row count, so one step per row ends exactly at full.
                ProgressBar.Maximum = mySet.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0

                ' a runs over the rows Fill returned. In design mode with zero rows the body never
                ' runs, and the report gets the empty table.
                For a = 0 To mySet.Tables("View_arcard").Rows.Count - 1
                    ' Me.Cursor is the form's own cursor, separate from Cursor.Current set at the
                    ' start. Finally puts both back to Default.
                    Me.Cursor = Cursors.WaitCursor
                    mArcard = mySet.Tables("View_arcard").Rows(a).Item("Payitem")
                    myStay = mySet.Tables("View_arcard").Rows(a).Item("Roomcode")
                    myFile = mySet.Tables("View_arcard").Rows(a).Item("Arcarddoc")
                    ' Calccarddoc keys the four sum queries below. It is bound as a parameter each
                    ' time rather than written into the SQL text.
                    mCalccard = mySet.Tables("View_arcard").Rows(a).Item("Calccarddoc")
                    ' One query per type code. 11, 12, 13 and 10 fill Roomprices, Waters,
                    ' Electrics and Others in that order. The sums are taken per Calccarddoc, so
                    ' two rows sharing one calculation card show the same amounts.
                    For i = 1 To 4
                        ' mySTR is rebuilt from scratch on every pass of i. The list query text is
                        ' no longer needed because the table is already filled.
                        mySTR = "Select SUM(Amount) As Amounts From View_calccard Where Docno = " & SqlParam(myParams, mCalccard) & " "
                        If i = 1 Then
                            ' Paytype is written into the text as a literal, so Docno is the only
                            ' bound value. For example, when i is 3 the statement ends with
                            ' Paytype = '13' and its sum goes to Electrics.
                            mySTR = mySTR & "And  Paytype = '11' "
                        ElseIf i = 2 Then
                            mySTR = mySTR & "And  Paytype = '12' "
                        ElseIf i = 3 Then
                            mySTR = mySTR & "And  Paytype = '13' "
                        ElseIf i = 4 Then
                            mySTR = mySTR & "And  Paytype = '10' "
                        End If

                        With myCmd
                            ' myCmd is one command object reused for every single-value query in
                            ' this method. Its type, text, connection and parameters are all set
                            ' again before each execution, so nothing depends on the statement it
                            ' ran before.
                            .CommandType = CommandType.Text
                            .CommandText = mySTR
                            .Connection = myConn
                            ' Binds the single Calccarddoc value added in this pass and clears the
                            ' list for the next type code.
                            SetSqlParams(myCmd, myParams)
                            ' mySqldr holds one reader at a time for the whole method. Each one is
                            ' read once and closed before the next statement is built.
                            mySqldr = .ExecuteReader
                        End With

                        ' A SUM without GROUP BY returns one row even when nothing matches, with
                        ' NULL as its value. HasRows is therefore true, and a type code with no
                        ' lines writes DBNull into the column in place of the zero placeholder.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If i = 1 Then
                                ' Assigning into the DataTable row changes only the in-memory
                                ' copy. No update command is ever run on this adapter, so nothing
                                ' is written back to the database.
                                mySet.Tables("View_arcard").Rows(a).Item("Roomprices") = mySqldr.Item("Amounts")

                            ElseIf i = 2 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Waters") = mySqldr.Item("Amounts")

                            ElseIf i = 3 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Electrics") = mySqldr.Item("Amounts")

                            ElseIf i = 4 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Others") = mySqldr.Item("Amounts")

                            End If

                        End If
                        ' The reader is closed before the next ExecuteReader on the same
                        ' connection. SqlClient and MySQL allow only one open reader per
                        ' connection unless configured otherwise.
                        mySqldr.Close()
                        ' Clearing here as well as in SetSqlParams means myCmd holds no bound
                        ' value between passes or after the loop ends.
                        myCmd.Parameters.Clear()
                    Next


                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                Next

                ' The form cursor is restored before the report opens. Cursor.Current from the
                ' start is reset only in Finally.
                Me.Cursor = Cursors.Default
                ' Set to full again after the loop so the bar ends complete even if the loop ran
                ' no rows.
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardpaymentbyduedate.mrt"
                ' The report is loaded and compiled before its variables are set through the
                ' indexer. The variable names below, and the table name of the dataset passed to
                ' RegData, must match what the .mrt file defines.
                myReport.ScriptLanguage = StiReportLanguageType.VB
                ' Any exception from Load or Compile, as from any step in Try, goes to the Catch
                ' below. It is shown with mErrorMsg, and the options after this one are not run in
                ' that call.
                myReport.Load(myFile)
                myReport.Compile()


                ' The first character of the status entry is passed even when index 0, meaning no
                ' filter, is selected.
                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' Payitem is the year text, a "-", and the first two characters of the month
                ' entry. A month entry starting with "03" gives "<year>-03". Every option that
                ' filters or labels by billing month depends on the combo entries beginning with a
                ' two-character month.
                myReport("Payitem") = Me.TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                ' The company, phone and user variables are set in the same way in every option's
                ' report.
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton01.Text
                ' Days and Endday get the pickers' display text, not the date values used in the
                ' filter, so their format follows the picker controls.
                myReport("Days") = Me.TxtDays.Text
                myReport("Endday") = Me.TxtEndday.Text
                ' The dataset is registered after all rows are filled in, so the report sees the
                ' per-type amounts written above.
                myReport.RegData(mySet)
                ' Viewer for "P", designer otherwise, matching the permission check at the top.
                If mChkprintdata = "P" Then
                    ' With several options checked, the next option loads its own template into
                    ' this same myReport after this call returns.
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------

            If Me.RadioButton02.Checked = True Then
                ' Billing-month list: unpaid items whose Payitem equals the chosen year and month,
                ' with the same four zero columns for the type amounts.
                mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                mySTR = mySTR & "(Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                mySTR = mySTR & "From View_arcard "
                ' Unlike the due-date option, this one filters on the billing month built from
                ' TxtYear and ComboMonth, not on dates. The month value is a bound parameter, and
                ' it comes before the status value in numbering.
                mySTR = mySTR & "Where Payitem = " & SqlParam(myParams, Me.TxtYear.Text & "-" & Mid(Me.ComboMonth.Text, 1, 2)) & " "
                ' With both filters in use the text reads Payitem = @p0 and then Cardstatus = @p1.
                ' myParams holds the month first and the letter second, so the numbers line up.
                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If
                ' Paystatus is a literal, so where it sits in the text has no effect on parameter
                ' numbering.
                mySTR = mySTR & "And Paystatus = 'N' "
                ' Rows are ordered by Arcarddoc only. This query sets no order for items within
                ' one document.
                mySTR = mySTR & "Order By Arcarddoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                ' Binds the month and then the status letter, in the same order SqlParam was
                ' called while the text was built.
                SetSqlParams(myAdapter.SelectCommand, myParams)


                Dim mySet As New DataSet
                myAdapter.Fill(mySet, "View_arcard")

                '-----------------------------

                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '-----------------------------

                ProgressBar.Visible = True
                ProgressBar.Minimum = 0
                ProgressBar.Maximum = mySet.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0

                ' Same per-row loop as the due-date option, run over this option's rows. Each
                ' row's four type columns are overwritten with the sums for its Calccarddoc.
                For a = 0 To mySet.Tables("View_arcard").Rows.Count - 1
                    Me.Cursor = Cursors.WaitCursor

                    mArcard = mySet.Tables("View_arcard").Rows(a).Item("Payitem")
                    myStay = mySet.Tables("View_arcard").Rows(a).Item("Roomcode")
                    myFile = mySet.Tables("View_arcard").Rows(a).Item("Arcarddoc")
                    mCalccard = mySet.Tables("View_arcard").Rows(a).Item("Calccarddoc")


                    ' Same per-type sums as the due-date option. A type with no lines leaves
                    ' DBNull in its column.
                    For i = 1 To 4
                        mySTR = "Select SUM(Amount) As Amounts From View_calccard Where Docno = " & SqlParam(myParams, mCalccard) & " "
                        If i = 1 Then
                            mySTR = mySTR & "And  Paytype = '11' "
                        ElseIf i = 2 Then
                            mySTR = mySTR & "And  Paytype = '12' "
                        ElseIf i = 3 Then
                            mySTR = mySTR & "And  Paytype = '13' "
                        ElseIf i = 4 Then
                            mySTR = mySTR & "And  Paytype = '10' "
                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySTR
                            .Connection = myConn
                            SetSqlParams(myCmd, myParams)
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If i = 1 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Roomprices") = mySqldr.Item("Amounts")

                            ElseIf i = 2 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Waters") = mySqldr.Item("Amounts")

                            ElseIf i = 3 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Electrics") = mySqldr.Item("Amounts")

                            ElseIf i = 4 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Others") = mySqldr.Item("Amounts")

                            End If

                        End If
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                    Next

                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                Next
                Me.Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardremainbypayitem.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()


                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' Payitem is built the same way as the month value in the WHERE clause, so the
                ' heading shows the month that filtered the data.
                myReport("Payitem") = Me.TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                ' Showtitle takes the option's own radio-button caption as the report heading.
                ' This option sets no Days or Endday variables.
                myReport("Showtitle") = Me.RadioButton02.Text


                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------

            If Me.RadioButton03.Checked = True Then
                ' Document list: unpaid items filtered by an optional Arcarddoc range and sorted
                ' by room, then document and item.
                mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                mySTR = mySTR & "(Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                mySTR = mySTR & "From View_arcard "
                mySTR = mySTR & " Where Paystatus= 'N' "
                ' Both bounds filled gives an inclusive range. Only one filled matches that value
                ' exactly, and both blank applies no document filter. Trim is used only for the
                ' emptiness test; the text is bound as typed.
                If Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    ' Example: a begin value of A001 and an end value of A009, with no status
                    ' filter, give Arcarddoc Between @p0 AND @p1. BETWEEN on text compares in the
                    ' database's string order, so the range follows that order and not any numeric
                    ' value inside the codes.
                    mySTR = mySTR & " And Arcarddoc Between " & SqlParam(myParams, Me.TxtBegin.Text) & " AND " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length = 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    ' With only the end box filled, the end value becomes an exact match rather
                    ' than an open-ended range.
                    mySTR = mySTR & " And Arcarddoc = " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length = 0 Then
                    ' With only the begin box filled, the begin value is likewise used as an exact
                    ' match.
                    mySTR = mySTR & " And Arcarddoc = " & SqlParam(myParams, Me.TxtBegin.Text) & " "
                End If
                ' The status parameter comes after the document values. It is @p2 after a range,
                ' @p1 after a single value, and @p0 with no document filter.
                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If
                mySTR = mySTR & "Order by Roomcode,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)


                Dim mySet As New DataSet
                myAdapter.Fill(mySet, "View_arcard")

                '-----------------------------

                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '-----------------------------

                ProgressBar.Visible = True
                ProgressBar.Minimum = 0
                ProgressBar.Maximum = mySet.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0

                ' Same per-row type sums as the due-date option, keyed on each row's Calccarddoc
                ' and written over the zero columns.
                For a = 0 To mySet.Tables("View_arcard").Rows.Count - 1
                    Me.Cursor = Cursors.WaitCursor

                    mArcard = mySet.Tables("View_arcard").Rows(a).Item("Payitem")
                    myStay = mySet.Tables("View_arcard").Rows(a).Item("Roomcode")
                    myFile = mySet.Tables("View_arcard").Rows(a).Item("Arcarddoc")
                    mCalccard = mySet.Tables("View_arcard").Rows(a).Item("Calccarddoc")


                    ' Same per-type sums as the due-date option, keyed on each row's Calccarddoc.
                    For i = 1 To 4
                        mySTR = "Select SUM(Amount) As Amounts From View_calccard Where Docno = " & SqlParam(myParams, mCalccard) & " "
                        If i = 1 Then
                            mySTR = mySTR & "And  Paytype = '11' "
                        ElseIf i = 2 Then
                            mySTR = mySTR & "And  Paytype = '12' "
                        ElseIf i = 3 Then
                            mySTR = mySTR & "And  Paytype = '13' "
                        ElseIf i = 4 Then
                            mySTR = mySTR & "And  Paytype = '10' "
                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySTR
                            .Connection = myConn
                            SetSqlParams(myCmd, myParams)
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If i = 1 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Roomprices") = mySqldr.Item("Amounts")

                            ElseIf i = 2 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Waters") = mySqldr.Item("Amounts")

                            ElseIf i = 3 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Electrics") = mySqldr.Item("Amounts")

                            ElseIf i = 4 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Others") = mySqldr.Item("Amounts")

                            End If

                        End If
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                    Next

                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                Next

                Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardremainbyarcard.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()


                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' Cardbegin and Cardend pass the raw text of both boxes, blank or not, so the
                ' report shows the bounds as typed rather than the trimmed text tested above.
                myReport("Cardbegin") = Me.TxtBegin.Text
                myReport("Cardend") = Me.TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton03.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------

            If Me.RadioButton04.Checked = True Then
                ' Room list: built the same way as the document option, but the optional begin and
                ' end values filter Roomcode.
                mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                mySTR = mySTR & "(Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                mySTR = mySTR & "From View_arcard "
                mySTR = mySTR & " Where Paystatus= 'N' "
                If Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    ' Same begin and end rule as the document option, applied to Roomcode.
                    mySTR = mySTR & " And Roomcode Between " & SqlParam(myParams, Me.TxtBegin.Text) & " AND " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length = 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    mySTR = mySTR & " And Roomcode = " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length = 0 Then
                    mySTR = mySTR & " And Roomcode = " & SqlParam(myParams, Me.TxtBegin.Text) & " "
                End If
                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If
                ' Rows are sorted by Arcarddoc, not Roomcode, even though the filter is on rooms.
                mySTR = mySTR & "Order By Arcarddoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)


                Dim mySet As New DataSet
                myAdapter.Fill(mySet, "View_arcard")

                '-----------------------------

                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '-----------------------------

                ProgressBar.Visible = True
                ProgressBar.Minimum = 0
                ProgressBar.Maximum = mySet.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0

                For a = 0 To mySet.Tables("View_arcard").Rows.Count - 1
                    Me.Cursor = Cursors.WaitCursor

                    mArcard = mySet.Tables("View_arcard").Rows(a).Item("Payitem")
                    myStay = mySet.Tables("View_arcard").Rows(a).Item("Roomcode")
                    myFile = mySet.Tables("View_arcard").Rows(a).Item("Arcarddoc")
                    ' Calccarddoc from this row keys the four sum queries below, the same as in
                    ' the other item lists.
                    mCalccard = mySet.Tables("View_arcard").Rows(a).Item("Calccarddoc")


                    ' Same per-type sums as the due-date option, keyed on each row's Calccarddoc.
                    For i = 1 To 4
                        mySTR = "Select SUM(Amount) As Amounts From View_calccard Where Docno = " & SqlParam(myParams, mCalccard) & " "
                        If i = 1 Then
                            mySTR = mySTR & "And  Paytype = '11' "
                        ElseIf i = 2 Then
                            mySTR = mySTR & "And  Paytype = '12' "
                        ElseIf i = 3 Then
                            mySTR = mySTR & "And  Paytype = '13' "
                        ElseIf i = 4 Then
                            mySTR = mySTR & "And  Paytype = '10' "
                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySTR
                            .Connection = myConn
                            SetSqlParams(myCmd, myParams)
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If i = 1 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Roomprices") = mySqldr.Item("Amounts")

                            ElseIf i = 2 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Waters") = mySqldr.Item("Amounts")

                            ElseIf i = 3 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Electrics") = mySqldr.Item("Amounts")

                            ElseIf i = 4 Then
                                mySet.Tables("View_arcard").Rows(a).Item("Others") = mySqldr.Item("Amounts")

                            End If

                        End If
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                    Next
                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                Next

                Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardremainbyroomcode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()


                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' The room bounds go into the Cardbegin and Cardend variables, the same names the
                ' document option uses, so the room template reads them under those names.
                myReport("Cardbegin") = Me.TxtBegin.Text
                myReport("Cardend") = Me.TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton04.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------

            If Me.RadioButton05.Checked = True Then
                ' Overdue-count option: the report table starts empty and is filled by hand with
                ' the unpaid items of each contract and room whose count of unpaid items due by
                ' TxtDays meets the chosen condition.
                mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                mySTR = mySTR & "(Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                ' This Fill gives the table its column layout, the same as the other lists, and
                ' the hand-built rows below are created from it. Any row this query did return
                ' would be reported as well.
                mySTR = mySTR & "From View_arcard Where Arcarddoc = 'XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select


                Dim mySet As New DataSet
                ' No SetSqlParams call comes before this Fill. The query binds nothing, and every
                ' earlier option emptied myParams after its last SqlParam call.
                myAdapter.Fill(mySet, "View_arcard")

                '-----------------------------------

                mySTR = "Select Arcarddoc,Roomcode,Cardstatus,Count(Payitem) As Payitems From  View_arcard "
                ' The full TxtDays.DateTime value goes to SeekDate here, not only its Date part as
                ' in the due-date option.
                mySTR = mySTR & " Where  Paystatus='N' And Dateline <=" & SeekDate(Me.TxtDays.DateTime) & ""

                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If
                ' The operator is the first character of the ComboCondition entry and the count is
                ' TxtCondition's value, both written straight into the SQL text. An entry starting
                ' with ">" and a value of 2 gives "Having Count(Payitem)>2".
                mySTR = mySTR & " Group by  Arcarddoc,Roomcode,Cardstatus " & _
                 " Having Count(Payitem)" & Mid(ComboCondition.Text, 1, 1) & Me.TxtCondition.Value & "  "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                Dim mySet1 As New DataSet
                ' mySet1 holds only the qualifying keys and their counts. It is used to drive the
                ' loop below and is never registered with the report.
                myAdapter.Fill(mySet1, "View_arcard")

                ' Each qualifying contract and room is read again in due-date order. Its rows are
                ' copied into mySet, with per-type amounts computed on the way.
                For a = 0 To mySet1.Tables("View_arcard").Rows.Count - 1
                    mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                    mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                    mySTR = mySTR & "From View_arcard "
                    ' The qualifying row's Arcarddoc and Roomcode are bound as @p0 and @p1, and
                    ' the status letter, when filtered, as @p2.
                    mySTR = mySTR & " Where Arcarddoc=" & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Arcarddoc")) & "  "
                    mySTR = mySTR & " And Roomcode=" & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Roomcode")) & " "
                    ' The same due-date cut-off as the count pass, so the items listed are the
                    ' items that were counted.
                    mySTR = mySTR & " And Dateline <= " & SeekDate(Me.TxtDays.DateTime) & ""
                    mySTR = mySTR & " And Paystatus= 'N' "
                    If Me.ComboCardstatus.SelectedIndex > 0 Then
                        mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                    End If
                    ' The status filter repeats the one in the first pass, so the items fetched
                    ' are the same ones that were counted.
                    mySTR = mySTR & " Order by Roomcode,Arcarddoc,Dateline  "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                    End Select
                    SetSqlParams(myAdapter.SelectCommand, myParams)

                    Dim mySet2 As New DataSet
                    ' A new mySet2 is made for each contract and holds only that contract's items.
                    ' Its values are copied into mySet, and the dataset is then left behind.
                    myAdapter.Fill(mySet2, "View_arcard")

                    ' For each contract the range becomes 0 to that contract's item count and the
                    ' value restarts at 0. Setting Value to the old Maximum first lets the new
                    ' Maximum be set in either direction.
                    ProgressBar.Value = ProgressBar.Maximum
                    ProgressBar.Minimum = 0
                    ProgressBar.Maximum = mySet2.Tables("View_arcard").Rows.Count
                    ProgressBar.Value = 0

                    ' b walks the items of this one contract in room, document and due-date order,
                    ' and each item becomes one report row.
                    For b = 0 To mySet2.Tables("View_arcard").Rows.Count - 1
                        Me.Cursor = Cursors.WaitCursor

                        mArcard = mySet2.Tables("View_arcard").Rows(b).Item("Payitem")
                        myStay = mySet2.Tables("View_arcard").Rows(b).Item("Roomcode")
                        myFile = mySet2.Tables("View_arcard").Rows(b).Item("Arcarddoc")
                        mCalccard = mySet2.Tables("View_arcard").Rows(b).Item("Calccarddoc")

                        'calc card
                        Dim mRoomprices, mWaters, mElectrics, mOthers, mTotalall, mTotalremain As Decimal
                        ' These resets are needed for the same reason. They run for every item, so
                        ' a type code with no lines stays zero instead of taking the previous
                        ' item's sum.
                        mRoomprices = 0
                        mWaters = 0
                        mElectrics = 0
                        mOthers = 0
                        ' Totalall and Totalremain are taken from the item row as they are. Only
                        ' the four type amounts come from View_calccard.
                        mTotalall = mySet2.Tables("View_arcard").Rows(b).Item("Totalall")
                        mTotalremain = mySet2.Tables("View_arcard").Rows(b).Item("Totalremain")
                        For i = 1 To 4
                            ' Same per-type query as the other item lists, keyed on this item's
                            ' Calccarddoc.
                            mySTR = "Select SUM(Amount) As Amounts From View_calccard Where Docno = " & SqlParam(myParams, mCalccard) & " "
                            If i = 1 Then
                                mySTR = mySTR & "And  Paytype = '11' "
                            ElseIf i = 2 Then
                                mySTR = mySTR & "And  Paytype = '12' "
                            ElseIf i = 3 Then
                                mySTR = mySTR & "And  Paytype = '13' "
                            ElseIf i = 4 Then
                                mySTR = mySTR & "And  Paytype = '10' "
                            End If

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySTR
                                .Connection = myConn
                                SetSqlParams(myCmd, myParams)
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                If i = 1 Then
                                    ' The DBNull checks keep the zero start value when a type code
                                    ' has no lines for this calculation card.
                                    If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                        mRoomprices = mySqldr.Item("Amounts")
                                    End If

                                ElseIf i = 2 Then
                                    If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                        mWaters = mySqldr.Item("Amounts")
                                    End If

                                ElseIf i = 3 Then
                                    If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                        mElectrics = mySqldr.Item("Amounts")
                                    End If

                                ElseIf i = 4 Then
                                    If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                        mOthers = mySqldr.Item("Amounts")
                                    End If
                                End If
                            End If
                            mySqldr.Close()
                            myCmd.Parameters.Clear()
                        Next

                        ' Rows are built by hand so that a type code with no lines stays zero
                        ' rather than DBNull. Calccarddoc and Totalpaymoney are not copied and
                        ' stay DBNull in these rows.
                        myRow = mySet.Tables("View_arcard").NewRow
                        ' myFile, myStay and mArcard hold this item's Arcarddoc, Roomcode and
                        ' Payitem from the reads at the top of the loop.
                        myRow("Arcarddoc") = myFile
                        myRow("Roomcode") = myStay
                        myRow("Payitem") = mArcard
                        myRow("Dateline") = mySet2.Tables("View_arcard").Rows(b).Item("Dateline")
                        myRow("Doctitle") = mySet2.Tables("View_arcard").Rows(b).Item("Doctitle")
                        myRow("Docname") = mySet2.Tables("View_arcard").Rows(b).Item("Docname")
                        myRow("Docaddr1") = mySet2.Tables("View_arcard").Rows(b).Item("Docaddr1")
                        myRow("Docaddr2") = mySet2.Tables("View_arcard").Rows(b).Item("Docaddr2")
                        myRow("Doctel") = mySet2.Tables("View_arcard").Rows(b).Item("Doctel")
                        myRow("Roomprices") = mRoomprices
                        myRow("Waters") = mWaters
                        myRow("Electrics") = mElectrics
                        myRow("Others") = mOthers
                        myRow("Cardstatus") = mySet2.Tables("View_arcard").Rows(b).Item("Cardstatus")
                        myRow("Paystatus") = mySet2.Tables("View_arcard").Rows(b).Item("Paystatus")
                        myRow("Totalall") = mTotalall
                        myRow("Totalremain") = mTotalremain
                        ' Rows accumulate across all qualifying contracts. The empty check below
                        ' therefore tests the combined result, not the first pass.
                        mySet.Tables("View_arcard").Rows.Add(myRow)

                    Next
                    ' The bar steps once per qualifying contract, after all of that contract's
                    ' items have been copied.
                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                Next

                '-----------------------------
                Me.Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                '----------------------------------------------------

                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_arcardremainbyitem.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()


                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' Days is passed here as a DateTime value, whereas the due-date option passes the
                ' picker's display text.
                myReport("Days") = TxtDays.DateTime
                If myLanguage = "TH" Then
                    ' Thai suffix for the condition text when myLanguage is "TH". The English
                    ' suffix is used otherwise.
                    myReport("Condition") = Mid(ComboCondition.Text, 1, 1) & " " & Me.TxtCondition.Value & " งวด"
                Else
                    ' Spaces separate the operator, the number and the suffix here. In the HAVING
                    ' clause the operator and the number are joined with no space.
                    myReport("Condition") = Mid(ComboCondition.Text, 1, 1) & " " & Me.TxtCondition.Value & " Period"
                End If


                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton05.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------

            If Me.RadioButton06.Checked = True Then
                ' Total option: one report row per contract, with totals, per-type sums and an
                ' item count for a window of due dates.
                Dim mDayBefore As Date
                ' The window starts the day after myDayprocess and runs through TxtDays, both ends
                ' included. If myDayprocess is day D, items due on D itself fall outside.
                mDayBefore = DateAdd(DateInterval.Day, 1, myDayprocess)
                ' Placeholder columns: the type columns, Totalalls and Totalremains start at zero.
                ' Period takes Totalpaymoney's type and later holds the item count.
                mySTR = "Select Arcarddoc,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel, "
                mySTR = mySTR & "(Totalpaymoney * 0) As Roomprices,(Totalpaymoney * 0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney * 0) As Electrics,(Totalpaymoney * 0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,(Totalall * 0) As Totalalls,(Totalremain * 0) As Totalremains, "
                mySTR = mySTR & "Totalpaymoney As Period "
                mySTR = mySTR & "From View_arcard Where Arcarddoc = 'XXXBLANKXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select


                Dim mySet As New DataSet
                ' Fill gives mySet the template's columns, including Totalalls, Totalremains and
                ' Period, which the grouped list below does not return.
                myAdapter.Fill(mySet, "View_arcard")

                '------------------------------------------

                mySTR = "Select Arcarddoc,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel, "
                mySTR = mySTR & "Cardstatus,Paystatus From View_arcard "
                ' Both bounds pass through SeekDate as text. DateAdd keeps the time part of
                ' myDayprocess, and TxtDays.DateTime keeps whatever time the picker holds.
                mySTR = mySTR & " Where  Paystatus='N' And Dateline between " & SeekDate(mDayBefore) & " and " & SeekDate(TxtDays.DateTime) & " "

                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If

                ' Grouping on every selected column collapses each contract's unpaid items in the
                ' window into one row with its tenant details. A contract whose detail columns
                ' differ between items would appear once per distinct set.
                mySTR = mySTR & "Group by Arcarddoc,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,"
                mySTR = mySTR & "Cardstatus,Paystatus "
                mySTR = mySTR & "Order By Arcarddoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                ' Binds the status letter, if one was added, as @p0.
                SetSqlParams(myAdapter.SelectCommand, myParams)


                Dim mySet1 As New DataSet
                myAdapter.Fill(mySet1, "View_arcard")

                ProgressBar.Visible = True
                ProgressBar.Minimum = 0
                ' The bar counts contracts in mySet1, one step per contract.
                ProgressBar.Maximum = mySet1.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0

                For a = 0 To mySet1.Tables("View_arcard").Rows.Count - 1
                    Me.Cursor = Cursors.WaitCursor

                    myStay = mySet1.Tables("View_arcard").Rows(a).Item("Roomcode")
                    ' myFile is the contract key bound in each query below. myStay only goes into
                    ' the output row.
                    myFile = mySet1.Tables("View_arcard").Rows(a).Item("Arcarddoc")

                    ' A local declared with Dim inside a loop body keeps its value from one pass
                    ' to the next unless the Dim has an initializer. The explicit resets below
                    ' stop the previous contract's amounts and count from leaking into this row.
                    Dim mAmountAll, mAmountRemain As Decimal
                    Dim mRoomprices, mWaters, mElectrics, mOthers As Decimal
                    Dim b As Integer
                    mRoomprices = 0
                    mWaters = 0
                    mElectrics = 0
                    mOthers = 0
                    mAmountAll = 0
                    mAmountRemain = 0
                    b = 0

                    'calc Total
                    mySTR = "Select Sum(Totalall) As Totalalls,Sum(Totalremain) As Totalremains From View_arcard "
                    mySTR = mySTR & " Where Arcarddoc = " & SqlParam(myParams, myFile) & " "
                    mySTR = mySTR & " And Dateline between " & SeekDate(mDayBefore) & " and " & SeekDate(TxtDays.DateTime) & " "
                    mySTR = mySTR & " And Paystatus = 'N'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySTR
                        .Connection = myConn
                        SetSqlParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' Each sum is checked on its own, so a NULL in one column does not stop the
                    ' other column from being read.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                            mAmountAll = mySqldr.Item("Totalalls")
                        End If
                        If Not IsDBNull(mySqldr.Item("Totalremains")) Then
                            mAmountRemain = mySqldr.Item("Totalremains")
                        End If
                    End If
                    mySqldr.close()
                    myCmd.Parameters.Clear()

                    '---------------------------------------------------------

                    For i = 1 To 4
                        ' The type sums for the window come from View_calcstatus, keyed on
                        ' Arcarddoc and Dateline rather than on Calccarddoc as in the item lists,
                        ' and they also require Calccardstatus = 'N'.
                        mySTR = "Select SUM(Amount) As Amounts From View_calcstatus Where Arcarddoc = " & SqlParam(myParams, myFile) & " "
                        mySTR = mySTR & " And Dateline between " & SeekDate(mDayBefore) & " and " & SeekDate(TxtDays.DateTime) & ""
                        mySTR = mySTR & " And Calccardstatus = 'N' And Paystatus = 'N' "
                        If i = 1 Then
                            mySTR = mySTR & "And  Paytype = '11' "
                        ElseIf i = 2 Then
                            mySTR = mySTR & "And  Paytype = '12' "
                        ElseIf i = 3 Then
                            mySTR = mySTR & "And  Paytype = '13' "
                        ElseIf i = 4 Then
                            mySTR = mySTR & "And  Paytype = '10' "
                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySTR
                            .Connection = myConn
                            SetSqlParams(myCmd, myParams)
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If i = 1 Then
                                If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                    mRoomprices = mySqldr.Item("Amounts")
                                End If
                            ElseIf i = 2 Then
                                If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                    mWaters = mySqldr.Item("Amounts")
                                End If
                            ElseIf i = 3 Then
                                If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                    mElectrics = mySqldr.Item("Amounts")
                                End If
                            ElseIf i = 4 Then
                                If Not IsDBNull(mySqldr.Item("Amounts")) Then
                                    mOthers = mySqldr.Item("Amounts")
                                End If
                            End If
                        End If
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                    Next

                    '----------------------------------------------------------

                    mySTR = "Select Count(Payitem) As Payitems From Arcarddetail Where Arcarddoc = " & SqlParam(myParams, myFile) & " "
                    mySTR = mySTR & "And Dateline between " & SeekDate(mDayBefore) & " and " & SeekDate(TxtDays.DateTime) & ""
                    mySTR = mySTR & "And Paystatus = 'N' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySTR
                        .Connection = myConn
                        SetSqlParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Payitems")) Then
                            ' COUNT gives 0, not NULL, when nothing matches, so b stays 0 for a
                            ' contract with no detail lines in the window.
                            b = mySqldr.Item("Payitems")
                        End If
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' One row per contract, holding the window totals, type sums and line count
                    ' gathered above.
                    myRow = mySet.Tables("View_arcard").NewRow
                    ' The totals, type sums and count in this row come from queries keyed on
                    ' Arcarddoc alone, while the tenant details come from the grouped list row.
                    myRow("Arcarddoc") = myFile
                    myRow("Roomcode") = myStay
                    myRow("Doctitle") = mySet1.Tables("View_arcard").Rows(a).Item("Doctitle")
                    myRow("Docname") = mySet1.Tables("View_arcard").Rows(a).Item("Docname")
                    myRow("Docaddr1") = mySet1.Tables("View_arcard").Rows(a).Item("Docaddr1")
                    myRow("Docaddr2") = mySet1.Tables("View_arcard").Rows(a).Item("Docaddr2")
                    myRow("Doctel") = mySet1.Tables("View_arcard").Rows(a).Item("Doctel")
                    myRow("Roomprices") = mRoomprices
                    myRow("Waters") = mWaters
                    myRow("Electrics") = mElectrics
                    myRow("Others") = mOthers
                    myRow("Cardstatus") = mySet1.Tables("View_arcard").Rows(a).Item("Cardstatus")
                    myRow("Paystatus") = mySet1.Tables("View_arcard").Rows(a).Item("Paystatus")
                    myRow("Totalalls") = mAmountAll
                    myRow("Totalremains") = mAmountRemain
                    ' Period holds the window's item count in a column typed like Totalpaymoney.
                    myRow("Period") = b
                    mySet.Tables("View_arcard").Rows.Add(myRow)

                    ' One step per contract, after its three kinds of query have run.
                    Me.ProgressBar.Value = Me.ProgressBar.Value + 1
                Next


                ' The empty check runs after the loop on the built rows. With no list rows the
                ' loop never runs and mySet stays empty.
                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Me.Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                myFile = myReportPath & "\Rep_arcardremainbytotal.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()

                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' Days is passed as a DateTime value. The start of the window is not passed as a
                ' report variable.
                myReport("Days") = Me.TxtDays.DateTime
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton06.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------
            '----------------------------------------------------------------------


            If Me.RadioButton07.Checked = True Then
                ' Template on Arcardhead. Period and Totalremain take Totalinsuremoney's type, so
                ' a count and a money sum both fit.
                mySTR = "Select Arcarddoc,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Totalinsuremoney As Period, "
                mySTR = mySTR & "Totalinsuremoney As Totalremain From Arcardhead Where Arcarddoc = 'XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                Dim mySet As New DataSet
                ' Fill names the template table Arcardhead. The rows built below are added to that
                ' table by the same name.
                myAdapter.Fill(mySet, "Arcardhead")

                ' One row per room and contract that has any unpaid item. Rows come in Roomcode
                ' order, and the report receives them in that order.
                mySTR = "Select Roomcode,Arcarddoc From View_arcard Where Paystatus = 'N' "
                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If
                mySTR = mySTR & "Group by Roomcode,Arcarddoc "
                ' Ordering by Roomcode alone sets the room order. Pairs within one room have no
                ' order set by this query.
                mySTR = mySTR & "Order by Roomcode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)
                Dim mySet1 As New DataSet
                ' mySet1 lists the room and contract pairs to visit. It is not registered with the
                ' report.
                myAdapter.Fill(mySet1, "View_arcard")

                Dim mPeriod As Decimal
                Dim mDoctitle, mDocname, mDocaddr1, mDocaddr2, mDoctel As String
                Dim mTotalremain As Decimal
                ' One pass per room and contract pair, each running two single-row queries on
                ' myCmd.
                For a = 0 To mySet1.Tables("View_arcard").Rows.Count - 1
                    ' Reset per room and contract. A missing summary or head row then leaves zero
                    ' and empty text rather than the previous pass's values.
                    mTotalremain = 0
                    mPeriod = 0
                    mDoctitle = ""
                    mDocname = ""
                    mDocaddr1 = ""
                    mDocaddr2 = ""
                    mDoctel = ""

                    ' Period is the number of unpaid View_arcard rows for this room and contract,
                    ' and Totalremains is their summed remainder. The status filter matches the
                    ' outer list, so every listed pair has at least one counted row.
                    mySTR = "Select Roomcode,Arcarddoc,Count(Roomcode) As Period ,Sum(Totalremain) As Totalremains From View_arcard "
                    ' Roomcode and Arcarddoc are bound as @p0 and @p1, and the status letter, when
                    ' filtered, as @p2.
                    mySTR = mySTR & " Where Roomcode = " & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Roomcode")) & " "
                    mySTR = mySTR & " and Arcarddoc = " & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Arcarddoc")) & " "
                    mySTR = mySTR & " and Paystatus = 'N' "
                    If Me.ComboCardstatus.SelectedIndex > 0 Then
                        mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                    End If
                    mySTR = mySTR & " Group by Roomcode,Arcarddoc "
                    mySTR = mySTR & " Order by Roomcode"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySTR
                        .Connection = myConn
                        SetSqlParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Count(Roomcode) counts rows whose Roomcode is not NULL. The WHERE clause
                        ' fixes Roomcode to a value, so this equals the number of matching rows.
                        mPeriod = mySqldr.Item("Period")
                        mTotalremain = mySqldr.Item("Totalremains")
                    End If
                    mySqldr.close()
                    myCmd.Parameters.Clear()

                    ' Tenant details come from the contract head. If no head row matches, the
                    ' empty strings set above remain.
                    mySTR = "Select * From Arcardhead Where Roomcode = " & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Roomcode")) & " "
                    mySTR = mySTR & " and Arcarddoc = " & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Arcarddoc")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySTR
                        .Connection = myConn
                        SetSqlParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDoctitle = mySqldr.Item("Doctitle")
                        mDocname = mySqldr.Item("Docname")
                        mDocaddr1 = mySqldr.Item("Docaddr1")
                        mDocaddr2 = mySqldr.Item("Docaddr2")
                        mDoctel = mySqldr.Item("Doctel")
                    End If
                    mySqldr.close()
                    myCmd.Parameters.Clear()

                    ' Rows go into the Arcardhead table, so the report must name its data source
                    ' Arcardhead rather than View_arcard.
                    myRow = mySet.Tables("Arcardhead").NewRow
                    myRow("Arcarddoc") = mySet1.Tables("View_arcard").Rows(a).Item("Arcarddoc")
                    myRow("Roomcode") = mySet1.Tables("View_arcard").Rows(a).Item("Roomcode")
                    myRow("Doctitle") = mDoctitle
                    myRow("Docname") = mDocname
                    myRow("Docaddr1") = mDocaddr1
                    myRow("Docaddr2") = mDocaddr2
                    myRow("Doctel") = mDoctel
                    ' Period is the count of unpaid rows and Totalremain their summed remainder,
                    ' for this room and contract.
                    myRow("Period") = mPeriod
                    myRow("Totalremain") = mTotalremain
                    mySet.Tables("Arcardhead").Rows.Add(myRow)

                Next
                ' The empty check runs on the built Arcardhead table, after the loop.
                If mChkprintdata = "P" Then
                    If mySet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Me.Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                myFile = myReportPath & "\Rep_arcardremainbyperiod.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()


                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' The query above has no month filter. This month text only reaches the report as
                ' a variable.
                myReport("Payitem") = Me.TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton07.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            '------------------------------------------------------------------------------
            '------------------------------------------------------------------------------


            If Me.RadioButton08.Checked = True Then

                ' Invoice option: the same qualifying contracts as the overdue-count option, but
                ' each contract's items are added by Fill and carry two text columns made from
                ' Totalremain.
                mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                mySTR = mySTR & "(Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Waters, "
                mySTR = mySTR & "(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                mySTR = mySTR & "From View_arcard Where Arcarddoc = 'XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select


                Dim mySet As New DataSet
                myAdapter.Fill(mySet, "View_arcard")

                '-----------------------------------

                mySTR = "Select Arcarddoc,Roomcode,Cardstatus,Count(Payitem) As Payitems "
                mySTR = mySTR & " From  View_arcard Where  Paystatus='N' And Dateline <=" & SeekDate(Me.TxtDays.DateTime) & ""

                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If
                mySTR = mySTR & " Group by  Arcarddoc,Roomcode,Cardstatus " & _
                 " Having Count(Payitem)" & Mid(ComboCondition.Text, 1, 1) & Me.TxtCondition.Value & "  "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                Dim mySet1 As New DataSet
                myAdapter.Fill(mySet1, "View_arcard")

                ProgressBar.Visible = True
                ProgressBar.Minimum = 0
                ' The bar counts qualifying contracts, and each is stepped once after its Fill.
                ProgressBar.Maximum = mySet1.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0

                For a = 0 To mySet1.Tables("View_arcard").Rows.Count - 1
                    mySTR = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                    ' Thaibaht and Engbaht start as copies of Arcarddoc so that they are text
                    ' columns, able to hold the text produced from Totalremain.
                    mySTR = mySTR & "Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain,Arcarddoc As Thaibaht,Arcarddoc As Engbaht  "
                    mySTR = mySTR & "From View_arcard "
                    ' Arcarddoc and Roomcode of the qualifying row are bound as @p0 and @p1, and
                    ' the status letter, when filtered, as @p2.
                    mySTR = mySTR & " Where Arcarddoc=" & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Arcarddoc")) & "  "
                    mySTR = mySTR & " And Roomcode=" & SqlParam(myParams, mySet1.Tables("View_arcard").Rows(a).Item("Roomcode")) & " "
                    mySTR = mySTR & " And Dateline <= " & SeekDate(Me.TxtDays.DateTime) & ""
                    mySTR = mySTR & " And Paystatus= 'N' "
                    If Me.ComboCardstatus.SelectedIndex > 0 Then
                        mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                    End If
                    mySTR = mySTR & " Order by Roomcode,Arcarddoc,Dateline  "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                    End Select
                    SetSqlParams(myAdapter.SelectCommand, myParams)

                    ' Each Fill appends to the same table. On the first pass the adapter adds
                    ' Thaibaht and Engbaht, which the template lacks, as new columns. Roomprices,
                    ' Waters, Electrics and Others stay DBNull in these rows.
                    Dim mFirstrow As Integer = mySet.Tables("View_arcard").Rows.Count
                    myAdapter.Fill(mySet, "View_arcard")

                    ProgressBar.Value = Me.ProgressBar.Value + 1

                    ' The results of ThaiBaht and EngBaht on Totalremain are stored in the two
                    ' text columns. EngBaht receives the amount as a string, together with the
                    ' main and sub currency names.
                    For X = mFirstrow To mySet.Tables("View_arcard").Rows.Count - 1
                        ' mFirstrow is the row count before this contract's Fill, which is also
                        ' the index of the first row it added. Example: with 5 rows already
                        ' present and 3 added, X runs from 5 to 7, so earlier contracts' rows are
                        ' not converted again.
                        mySet.Tables("View_arcard").Rows(X).Item("Thaibaht") = ThaiBaht(mySet.Tables("View_arcard").Rows(X).Item("Totalremain"))
                        ' CStr turns the Totalremain value into text for EngBaht, while ThaiBaht
                        ' receives the column value as it is.
                        mySet.Tables("View_arcard").Rows(X).Item("Engbaht") = EngBaht(CStr(mySet.Tables("View_arcard").Rows(X).Item("Totalremain")), myMaincurrency, mySubcurrency)
                    Next

                Next

                Cursor = Cursors.Default
                Me.ProgressBar.Value = Me.ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    ' The check tests the combined rows of all contracts. With no qualifying
                    ' contract the table holds only the empty template.
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardremainbyinvoice.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()

                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' Days is passed as a DateTime value, the same cut-off used in both passes.
                myReport("Days") = Me.TxtDays.DateTime
                If myLanguage = "TH" Then
                    ' Same condition text as the overdue-count option, built from the same combo
                    ' and value used in its HAVING clause.
                    myReport("Condition") = Mid(ComboCondition.Text, 1, 1) & " " & Me.TxtCondition.Value & " งวด"
                Else
                    myReport("Condition") = Mid(ComboCondition.Text, 1, 1) & " " & Me.TxtCondition.Value & " Period"
                End If

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton08.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()

                End If

            End If


            '------------------------------------------------------------------------------
            '----------------------------------------------------------------------


            If Me.RadioButton09.Checked = True Then
                ' Account-code option: unpaid amounts from View_arremain, summed per contract,
                ' room, account code and Usecount.
                mySTR = "Select  Arcarddoc,Roomcode,Roomname,Doctitle,Docname,Docaddr1,Docaddr2,Doctel, "
                ' Quan, Reduceitemmoney, MoneyTrade, Moneytax and Amount are each summed, and
                ' every other selected column is part of the GROUP BY.
                mySTR = mySTR & "Acccode,Accdes,Usecount,Sum(Quan) As Quans,Sum(Reduceitemmoney) As Reduceitemmoneys, "
                mySTR = mySTR & "Sum(MoneyTrade) As MoneyTrades,Sum(Moneytax) As Moneytaxs,SUM(Amount) As Amounts,Paystatus,Calccardstatus "
                ' Summed per contract, room, account code and Usecount, over lines whose Paystatus
                ' and Calccardstatus are both 'N'.
                mySTR = mySTR & "From View_arremain Where Paystatus ='N' And Calccardstatus = 'N' "
                If Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    ' The begin and end values limit Acccode by the same rules as the document and
                    ' room options.
                    mySTR = mySTR & " And Acccode Between " & SqlParam(myParams, Me.TxtBegin.Text) & " And " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length = 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    mySTR = mySTR & " And Acccode = " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length = 0 Then
                    mySTR = mySTR & " And Acccode = " & SqlParam(myParams, Me.TxtBegin.Text) & " "
                End If

                If Me.ComboCardstatus.SelectedIndex > 0 Then
                    mySTR = mySTR & " And Cardstatus = " & SqlParam(myParams, Mid(ComboCardstatus.Text, 1, 1)) & " "
                End If

                ' Index 0 of ComboMonthacc applies no month filter. The heading below instead
                ' checks for "AL" in the first two characters, so the first entry must begin with
                ' AL for the heading to match the filter.
                If ComboMonthacc.SelectedIndex <> 0 Then
                    ' The month value is bound after the account and status values, so its
                    ' parameter number comes last.
                    mySTR = mySTR & " And Payitem = " & SqlParam(myParams, Me.TxtYear.Text & "-" & Mid(ComboMonthacc.Text, 1, 2)) & " "
                End If

                mySTR = mySTR & "Group by Arcarddoc,Roomcode,Roomname,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Acccode,"
                mySTR = mySTR & "Accdes,Usecount,Paystatus,Calccardstatus "
                mySTR = mySTR & "Order by Acccode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                Dim mySet As New DataSet
                ' The table is named View_arremain, which is the name the account-code template
                ' must use for its data source.
                myAdapter.Fill(mySet, "View_arremain")

                ProgressBar.Visible = True
                ProgressBar.Minimum = 0
                ProgressBar.Maximum = mySet.Tables("View_arremain").Rows.Count
                ProgressBar.Value = 0

                ' This option does no per-row work, so the bar goes straight to full.
                ProgressBar.Value = Me.ProgressBar.Maximum


                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arremain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardremainbyacccode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()


                myReport("Cardstatus") = Mid(ComboCardstatus.Text, 1, 1)
                ' The raw begin and end text go to Acc and Endacc, even when blank.
                myReport("Acc") = TxtBegin.Text
                myReport("Endacc") = TxtEnd.Text
                If Mid(ComboMonthacc.Text, 1, 2) = "AL" Then
                    If myLanguage = "TH" Then
                        ' Thai form of the all-months heading, used when myLanguage is "TH".
                        myReport("Payitems") = "ALL = ทั้งหมด"
                    Else
                        myReport("Payitems") = "ALL"
                    End If
                Else
                    ' A month entry not starting with "AL" gives the same year-and-month text that
                    ' was bound in the filter.
                    myReport("Payitems") = Me.TxtYear.Text & "-" & Mid(ComboMonthacc.Text, 1, 2)
                End If

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton09.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '-------------------------------------------------

            If Me.RadioButton10.Checked = True Then
                ' Groupdocdes starts as a copy of Groupdoc so that it has a text type. The loop
                ' below overwrites it with the description from the Groupdoc table.
                mySTR = "Select Groupdoc,Groupdoc As Groupdocdes,"
                ' Group option: unpaid totals with Cardstatus 'N', per group code, room, contract
                ' and calculation card, for the chosen billing month.
                mySTR = mySTR & " Roomcode,Arcarddoc,Calccarddoc,Sum(Totalall) As Totalalls From View_arcard "
                ' The month value is bound first and the group bounds after it, so their parameter
                ' numbers follow that order.
                mySTR = mySTR & " Where Payitem = " & SqlParam(myParams, Me.TxtYear.Text & "-" & Mid(Me.ComboMonth.Text, 1, 2)) & " "
                If Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    mySTR = mySTR & " And Groupdoc Between " & SqlParam(myParams, Me.TxtBegin.Text) & " AND " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length = 0 And Trim(Me.TxtEnd.Text).Length > 0 Then
                    mySTR = mySTR & " And Groupdoc = " & SqlParam(myParams, Me.TxtEnd.Text) & " "
                ElseIf Trim(Me.TxtBegin.Text).Length > 0 And Trim(Me.TxtEnd.Text).Length = 0 Then
                    mySTR = mySTR & " And Groupdoc = " & SqlParam(myParams, Me.TxtBegin.Text) & " "
                End If
                ' Blank group codes are left out. Cardstatus is fixed to 'N' here, so
                ' ComboCardstatus has no effect on this option.
                mySTR = mySTR & " And Groupdoc <> '' And Cardstatus= 'N' And Paystatus = 'N' "
                ' Sum(Totalall) is taken per Groupdoc, Roomcode, Arcarddoc and Calccarddoc, so
                ' each calculation card gives one row.
                mySTR = mySTR & " Group By Groupdoc,Roomcode,Arcarddoc,Calccarddoc "
                mySTR = mySTR & " Order By Groupdoc,Roomcode,Arcarddoc,Calccarddoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySTR, myConn)

                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySTR, myConn)

                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySTR, myConn)

                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                Dim mySet As New DataSet
                myAdapter.Fill(mySet, "View_arcard")

                ' Here the empty check runs before the description lookups, so an empty result
                ' skips them.
                If mChkprintdata = "P" Then
                    If mySet.Tables("View_arcard").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '----------------------
                Dim mEquprices As Decimal = 0

                ' One lookup per row. Rows sharing a group code each run their own query.
                For X = 0 To mySet.Tables("View_arcard").Rows.Count - 1
                    ' The row's Groupdoc is bound as @p0, and the Groupdoc table's Groupdocdes
                    ' column supplies the text.
                    mySTR = "Select * From  Groupdoc Where Groupdoc=" & SqlParam(myParams, mySet.Tables("View_arcard").Rows(X).Item("Groupdoc")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySTR
                        .Connection = myConn
                        SetSqlParams(myCmd, myParams)
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' If several Groupdoc rows share a code, only the first one returned is
                        ' read.
                        mySet.Tables("View_arcard").Rows(X).Item("Groupdocdes") = mySqldr.Item("Groupdocdes")

                    Else
                        ' A group code with no entry in the Groupdoc table gets an empty
                        ' description, so the column never keeps the raw code.
                        mySet.Tables("View_arcard").Rows(X).Item("Groupdocdes") = ""

                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                Next

                '-----------------------------

                myFile = myReportPath & "\Rep_arcardremainbygroupdoc.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myFile)
                myReport.Compile()

                ' The heading combines each label with its input: the billing month and the
                ' group range that filtered the data.
                myReport("Showcondition") = Me.TxtYear.Text & "-" & Mid(Me.ComboMonth.Text, 1, 2) & " " & LbBegingroup.Text & ":" & Me.TxtBegin.Text & "-" & LbEndgroup.Text & ":" & Me.TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = Me.RadioButton10.Text
                myReport.RegData(mySet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            ' Closes on normal completion. Finally closes again on every path, including early
            ' exits and errors.
            myConn.Close()

            '----------------------------------------------
            '----------------------------------------------
        Catch ex As Exception
            ' A failure in any option ends with a single message containing ex.Message. Nothing is
            ' rethrown, and no report is shown for that call.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            ' Runs after an Exit Sub inside Try as well, so every path restores the default
            ' cursor.
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
            ' Calling Close on a connection that is already closed does not raise, so closing
            ' again after an early exit or a normal end adds no error.
            myConn.Close()
        End Try

    End Sub

    Private Function SqlParam(ByVal myValues As List(Of Object), ByVal myValue As Object) As String
        myValues.Add(myValue)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        ' Count - 1 is the index the value has just taken, which is the same index SetSqlParams
        ' uses to name it.
        Return "@p" & (myValues.Count - 1).ToString()
    End Function

    Private Sub SetSqlParams(ByVal myCommand As IDbCommand, ByVal myValues As List(Of Object))
        ' Clearing first drops parameters left on a reused command such as myCmd by an earlier
        ' statement.
        myCommand.Parameters.Clear()
        For n As Integer = 0 To myValues.Count - 1
            ' CreateParameter makes a parameter of the command's own provider type, so one routine
            ' serves OleDb, SqlClient and MySQL alike.
            Dim myParam As IDbDataParameter = myCommand.CreateParameter()
            ' OleDb parameters also get these names, but with "?" placeholders their values still
            ' bind by position.
            myParam.ParameterName = "@p" & n.ToString()
            ' Values go in as the objects the caller passed, so their .NET type decides the
            ' database type the provider infers. Text taken from the form stays a string.
            myParam.Value = myValues(n)
            myCommand.Parameters.Add(myParam)
        Next
        ' Emptying the list here is what restarts numbering at @p0 for the next statement. Inside
        ' the per-type loops this means the one value added each pass is always @p0.
        myValues.Clear()
    End Sub
#End Region

End Class
