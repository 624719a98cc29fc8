' Builds one of thirteen billing reports from the criteria on the form, then either shows it or
' opens it in the report designer. PrintData first checks the print or design permission and opens
' the shared connection for the configured database kind. Then, for each report radio button that
' is checked, it composes a SELECT from the date, month, code-range or tax-type inputs, fills a
' DataSet and sometimes adds values to each row with follow-up queries. It hands that data and
' some header variables to a Stimulsoft template loaded from myReportPath. SqlText escapes every
' text value spliced into those SELECT strings. The connection, adapter, command and reader are
' form-level fields that all branches share, so each query must finish and its reader must close
' before the next one starts.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports Stimulsoft.Report
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class Frm_repbilling
    Inherits System.Windows.Forms.Form

#Region "Procedure"
    ''' <summary>
    ''' With mChkprintdata "P" the finished report is shown; any other value opens the designer.
    ''' Both modes run the same queries, so a template edited in the designer sees the same columns
    ''' that the printed report uses.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Only the permission flag for the requested mode is checked. A value of "N" ends the call
        ' silently, before any connection or cursor change. Any other value, including an empty
        ' one, lets the call go on.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' Picks the provider object from myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is
        ' MySQL. A value outside 0 to 2 creates nothing, and myConn keeps whatever object it
        ' already held. Each report block picks its matching adapter type again from the same
        ' value.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As System.Data.DataSet
        Dim mReport As New StiReport
        ' mPayitem, mRoomcode, mArcarddoc and mCalccarddoc are used only by the Type 13 loop,
        ' where they carry one row's keys into its follow-up queries.
        Dim mRepname, mSqlstr, mPayitem, mRoomcode, mCalccarddoc, mArcarddoc As String
        Dim i, mIndex As Integer
        Dim mAmount As Decimal
        mSqlstr = ""
        Try
            ' The wait cursor is set inside the Try so that the Finally resets it on every path,
            ' including the early Exit Sub on an empty result.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' An ADO.NET connection refuses a new ConnectionString while it is open, so a
            ' connection left open by an earlier call is closed first. The single connection
            ' opened here then serves every query in this call, including the per-row lookups.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '-----------------------------------Type 1------------------------------------
            If RadioButton1.Checked = True Then
                ' Type 1 selects Billinghead rows whose Days falls in the inclusive range from
                ' TxtDays to TxtEndday, limited to Billingstatus 'N' and Refdoctype '1'. .Date
                ' drops the time of day, so both end days count as whole days. The SeekDate
                ' results are inserted without surrounding quotes, so any literal delimiters must
                ' come from SeekDate itself.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                ' Sorting by Days first keeps each day's documents together, in document order, in
                ' the table handed to the report.
                mSqlstr = mSqlstr + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                ' The adapter and command must match the connection type chosen above, because
                ' each provider's command accepts only its own connection class. A mismatch throws
                ' and ends in the Catch.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                ' Each block creates a fresh DataSet, so the tables registered with the report
                ' come only from this block's query.
                myDs = New System.Data.DataSet
                ' Fill names the table "Billinghead". The empty-result check below uses this name,
                ' and RegData passes the table to the template under it, so renaming it means
                ' changing both.
                myAdapter.Fill(myDs, "Billinghead")
                ' Only print mode stops on an empty result: it resets the cursor, warns with
                ' mNotFoundMsg and returns. In design mode an empty DataSet still reaches the
                ' designer, so a template can be opened even when no rows match.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        ' Exit Sub inside the Try still runs the Finally, which closes the
                        ' connection again. Closing a connection that is already closed does
                        ' nothing.
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Each report type uses its own fixed template file name, joined to myReportPath
                ' with a backslash.
                mRepname = myReportPath + "\Rep_billingbyday.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                ' Load reads the template from disk and Compile builds its VB script. A missing
                ' file or a script error throws, the Catch reports it, and no report is shown.
                mReport.Load(mRepname)
                mReport.Compile()
                ' The header variables are set after Compile, through the report indexer.
                ' Showcondition echoes the criteria as label:value pairs. For example, labels
                ' "Start" and "End" with date texts A and B give "Start:A-End:B".
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton1.Text
                ' RegData registers the whole DataSet. Show then renders and displays the report,
                ' while Design opens the designer on the same template and data.
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 2------------------------------------
            If RadioButton2.Checked = True Then
                ' Type 2 matches Billinghead rows on Payitem, built from the year text, a hyphen
                ' and the first two characters of ComboMonth. For example, year text Y and combo
                ' text "07 ..." give Payitem = 'Y-07'. The date range boxes play no part here, and
                ' the same status and Refdoctype limits as Type 1 apply.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Payitem = '" + SqlText(TxtYear.Text) + "-" + SqlText(Mid(ComboMonth.Text, 1, 2)) + "' "
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                mSqlstr = mSqlstr + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Type 2 uses its own template; the data table name stays "Billinghead", as in
                ' Type 1.
                mRepname = myReportPath + "\Rep_billingbypayitem.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                ' The header shows the month label, a colon and two spaces, then the same
                ' year-month string used in the WHERE clause.
                mReport("Showcondition") = LbMonth.Text + ":  " + TxtYear.Text + "-" + Mid(ComboMonth.Text, 1, 2)
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton2.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 3------------------------------------
            If RadioButton3.Checked = True Then
                ' Type 3 uses the date range of Type 1 plus an optional room filter from TxtBegin
                ' and TxtEnd. Emptiness is tested after Trim, but the text goes into the SQL as
                ' typed.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                ' With both boxes filled the filter is an inclusive BETWEEN. With only one filled
                ' it is an equality on that value: begin "" and end "B12" give Roomcode = 'B12'.
                ' With both empty no room condition is added. BETWEEN compares strings, so "A10"
                ' falls between "A1" and "A2".
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Roomcode Between '" + SqlText(TxtBegin.Text) + "' AND '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Roomcode = '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSqlstr = mSqlstr + " And Roomcode = '" + SqlText(TxtBegin.Text) + "' "
                End If
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                ' Sorting starts with Roomcode, so each room's bills are contiguous in the data
                ' handed to the room template.
                mSqlstr = mSqlstr + " Order By Roomcode,Days,Docno,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New System.Data.DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbyroomcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                ' Both range boxes are echoed even when empty. An empty end box leaves nothing
                ' after the last label's colon.
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbRoombegin.Text + ":" + TxtBegin.Text + "-" + LbRoomend.Text + ":" + TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton3.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 4------------------------------------
            If RadioButton4.Checked = True Then
                ' Type 4 applies the same optional begin/end filter to Arcarddoc instead of
                ' Roomcode.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Arcarddoc Between '" + SqlText(TxtBegin.Text) + "' AND '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Arcarddoc = '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSqlstr = mSqlstr + " And Arcarddoc = '" + SqlText(TxtBegin.Text) + "' "
                End If
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                ' This sort has no Days or Docno, so rows within one card, room and Payitem come
                ' in whatever order the database returns them.
                mSqlstr = mSqlstr + " Order By Arcarddoc,Roomcode,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New System.Data.DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbyarcarddoc.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbBegincard.Text + ":" + TxtBegin.Text + "-" + LbEndcard.Text + ":" + TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton4.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 5------------------------------------
            If RadioButton5.Checked = True Then
                ' Type 5 applies the same optional begin/end filter to Doccode, while the sort
                ' stays by day and document, as in Type 1.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' Doccode follows the same three-way rule: a range when both boxes are filled,
                    ' an equality when one is filled, and nothing when both are empty.
                    mSqlstr = mSqlstr + " And Doccode Between '" + SqlText(TxtBegin.Text) + "' AND '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Doccode = '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSqlstr = mSqlstr + " And Doccode = '" + SqlText(TxtBegin.Text) + "' "
                End If
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                mSqlstr = mSqlstr + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbyarcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                ' The range labels for this report come from LbBeginar and LbEndar.
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbBeginar.Text + ":" + TxtBegin.Text + "-" + LbEndar.Text + ":" + TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton5.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 6------------------------------------
            If RadioButton6.Checked = True Then
                ' Type 6 takes the date range plus a Taxtype equal to the first character of
                ' ComboTaxtype's text. An item text "2 ..." filters Taxtype = '2', and an empty
                ' combo filters Taxtype = ''.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                mSqlstr = mSqlstr + " And Taxtype = '" + SqlText(Mid(ComboTaxtype.Text, 1, 1)) + "' "
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                mSqlstr = mSqlstr + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbytaxtype.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                ' The header shows the whole combo text, not just the first character used in the
                ' filter.
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbTaxtype.Text + ":" + ComboTaxtype.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton6.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 7------------------------------------
            If RadioButton7.Checked = True Then
                ' Type 7 is Type 1 with Billingstatus 'C' in place of 'N', rendered with its own
                ' template.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                mSqlstr = mSqlstr + " And Billingstatus= 'C' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                mSqlstr = mSqlstr + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbycancel.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton7.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 8------------------------------------
            If RadioButton8.Checked = True Then
                ' Type 8 reads summary rows from View_billing, one per room, card document,
                ' contact columns and account code. It sums quantity, reduction, trade, tax and
                ' amount into columns whose names end in "s". Every column in the SELECT that is
                ' not summed also appears in the GROUP BY; a new plain column has to be added to
                ' both lists.
                mSqlstr = "Select  Roomcode,Arcarddoc,Doctitle,Docname,Docaddr1,Docaddr2,Doctel, "
                mSqlstr = mSqlstr + " Acccode,Accdes,Usecount,Sum(Quan) As Quans,Sum(Reduceitemmoney) As Reduceitemmoneys, "
                mSqlstr = mSqlstr + " Sum(MoneyTrade) As MoneyTrades,Sum(Moneytax) As Moneytaxs,SUM(Amount) As Amounts "
                mSqlstr = mSqlstr + " From View_billing "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                mSqlstr = mSqlstr + " And Billingstatus ='N' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                ' The optional Acccode filter follows the same begin/end rule as the other range
                ' filters.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Acccode Between '" + SqlText(TxtBegin.Text) + "' And '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Acccode = '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSqlstr = mSqlstr + " And Acccode = '" + SqlText(TxtBegin.Text) + "' "
                End If
                ' These fragments have no leading space and rely on the trailing space that ends
                ' each fragment before them, which every preceding branch supplies.
                mSqlstr = mSqlstr + "Group by Arcarddoc,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Acccode,"
                mSqlstr = mSqlstr + "Accdes,Usecount "
                mSqlstr = mSqlstr + "Order by Roomcode, Acccode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                ' Here the table is named "View_billing", and both the empty check and the
                ' template use that name.
                myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbyacccode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbAcccode.Text + ":" + TxtBegin.Text + "-" + LbEndacccode.Text + ":" + TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton8.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 9------------------------------------
            If RadioButton9.Checked = True Then
                ' Type 9 reads detail rows of View_billingarcard plus a Groupdocdes column aliased
                ' from Groupdoc. The alias creates the column in the DataTable so the loop below
                ' can overwrite it with descriptions.
                mSqlstr = "Select View_billingarcard.*,Groupdoc As Groupdocdes From View_billingarcard "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Groupdoc Between '" + SqlText(TxtBegin.Text) + "' AND '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Groupdoc = '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSqlstr = mSqlstr + " And Groupdoc = '" + SqlText(TxtBegin.Text) + "' "
                End If
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                ' Rows with an empty Groupdoc are excluded. Rows with a NULL Groupdoc drop out
                ' too, because a comparison with NULL is never true.
                mSqlstr = mSqlstr + " And Groupdoc<> '' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                mSqlstr = mSqlstr + " Order By Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_billingarcard")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billingarcard").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Each row gets one lookup in table Groupdoc, keyed by that row's Groupdoc, so N
                ' rows mean N extra round trips on the shared connection. The shared reader closes
                ' at the end of each pass, and it must, before the same connection can run the
                ' next command.
                For i = 0 To myDs.Tables("View_billingarcard").Rows.Count - 1
                    mSqlstr = "Select * From  Groupdoc Where Groupdoc='" & SqlText(myDs.Tables("View_billingarcard").Rows(i)("Groupdoc").ToString()) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With
                    '------------------------------------------------Fill all Item---------------------------------------------
                    mySqldr.Read()
                    ' Only the first matching row is read, and its Groupdocdes is copied. When
                    ' nothing matches, the column becomes an empty string, so the group code
                    ' copied by the alias does not stay there.
                    If mySqldr.HasRows = True Then
                        myDs.Tables("View_billingarcard").Rows(i)("Groupdocdes") = mySqldr.Item("Groupdocdes")
                    Else
                        myDs.Tables("View_billingarcard").Rows(i)("Groupdocdes") = ""
                    End If
                    mySqldr.Close()
                Next
                mRepname = myReportPath + "\Rep_billingbygroupdoc.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbBegingroup.Text + ":" + TxtBegin.Text + "-" + LbEndgroup.Text + ":" + TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton9.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 10------------------------------------
            If RadioButton10.Checked = True Then
                ' Type 10 totals Totalall per document, group, room and card from
                ' View_billingarcard, for the same year-month Payitem as Type 2. Groupdocdes,
                ' Thaibaht and Engbaht are all aliased from Groupdoc so that the columns exist.
                ' This code replaces only Groupdocdes, so the other two still hold the group code.
                mSqlstr = "Select Docno,Groupdoc,Groupdoc As Groupdocdes,Groupdoc As Thaibaht,Groupdoc As Engbaht,"
                mSqlstr = mSqlstr + " Roomcode,Arcarddoc,Sum(Totalall) As Totalalls From View_billingarcard "
                mSqlstr = mSqlstr + " Where Payitem = '" + SqlText(TxtYear.Text) + "-" + SqlText(Mid(ComboMonth.Text, 1, 2)) + "' "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Groupdoc Between '" + SqlText(TxtBegin.Text) + "' AND '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSqlstr = mSqlstr + " And Groupdoc = '" + SqlText(TxtEnd.Text) + "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSqlstr = mSqlstr + " And Groupdoc = '" + SqlText(TxtBegin.Text) + "' "
                End If
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " And Groupdoc<> '' "
                mSqlstr = mSqlstr + " And Refdoctype= '1' "
                ' Docno is in the GROUP BY, so each document gives its own total row rather than
                ' one row per group. The ORDER BY leaves Docno out, so documents within one group,
                ' room and card keep the database's order.
                mSqlstr = mSqlstr + " Group By Docno,Groupdoc,Roomcode,Arcarddoc "
                mSqlstr = mSqlstr + " Order By Groupdoc,Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_billingarcard")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billingarcard").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mAmount = 0
                ' This is the same per-row description lookup as in Type 9, with the same
                ' empty-string fallback when no Groupdoc row matches.
                For i = 0 To myDs.Tables("View_billingarcard").Rows.Count - 1
                    mSqlstr = "Select * From  Groupdoc Where Groupdoc='" & SqlText(myDs.Tables("View_billingarcard").Rows(i)("Groupdoc").ToString()) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With
                    '------------------------------------------------Fill all Item---------------------------------------------
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDs.Tables("View_billingarcard").Rows(i)("Groupdocdes") = mySqldr.Item("Groupdocdes")
                    Else
                        myDs.Tables("View_billingarcard").Rows(i)("Groupdocdes") = ""
                    End If
                    mySqldr.Close()
                Next
                mRepname = myReportPath + "\Rep_billingbysumgroupdoc.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                ' This header puts a space after the month label instead of a colon, followed by
                ' the group range labels and values.
                mReport("Showcondition") = LbMonth.Text + " " + TxtYear.Text + "-" + Mid(ComboMonth.Text, 1, 2) + " " + LbBegingroup.Text + ":" + TxtBegin.Text + "-" + LbEndgroup.Text + ":" + TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton10.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 11------------------------------------
            If RadioButton11.Checked = True Then
                ' Type 11 takes date-range Billinghead rows with status 'N' but excludes Taxtype
                ' '3'. Unlike the earlier types it has no Refdoctype condition.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                mSqlstr = mSqlstr + " And Taxtype <> '3' "
                mSqlstr = mSqlstr + " And Billingstatus= 'N' "
                mSqlstr = mSqlstr + " Order By Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbytax.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton11.Text
                ' Only Types 11 and 12 pass the company tax id and branch code to their templates.
                mReport("Companytax") = myCompanyTax
                mReport("Companybranchcode") = myCompanyBranchcode
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 12------------------------------------
            If RadioButton12.Checked = True Then
                ' Type 12 is Type 11 with Billingstatus 'C', rendered with its own template.
                mSqlstr = "Select * From Billinghead "
                mSqlstr = mSqlstr + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                mSqlstr = mSqlstr + " And Taxtype <> '3' "
                mSqlstr = mSqlstr + " And Billingstatus= 'C' "
                mSqlstr = mSqlstr + " Order By Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Billinghead").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mRepname = myReportPath + "\Rep_billingbycanceltax.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton12.Text
                mReport("Companytax") = myCompanyTax
                mReport("Companybranchcode") = myCompanyBranchcode
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '-----------------------------------Type 13------------------------------------
            If RadioButton13.Checked = True Then
                ' Type 13 builds a monthly sheet from View_arcard for the chosen year-month, then
                ' fills money and meter columns in each row with further queries. The progress bar
                ' is made visible before the query and stays visible afterwards.
                ProgressBar.Visible = True
                mSqlstr = "Select Arcarddoc,Dateline,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Payitem, "
                ' Each (Totalpaymoney*0) column is a zero with Totalpaymoney's numeric type. This
                ' gives the DataTable writable numeric columns for the loop to fill. Where
                ' Totalpaymoney is NULL, the column starts as NULL rather than zero.
                mSqlstr = mSqlstr + " (Totalpaymoney*0) As Roomprices,(Totalpaymoney*0) As Wmeterbegin,(Totalpaymoney*0) As Wmeterend,(Totalpaymoney*0) As Wmeterunit,(Totalpaymoney*0) As Waters, "
                mSqlstr = mSqlstr + " (Totalpaymoney*0) As Emeterbegin,(Totalpaymoney*0) As Emeterend,(Totalpaymoney*0) As Emeterunit,(Totalpaymoney*0) As Electrics,(Totalpaymoney*0) As Others, "
                mSqlstr = mSqlstr + " Cardstatus,Paystatus,Calccarddoc,Totalall,Totalpaymoney,Totalremain "
                mSqlstr = mSqlstr + " From View_arcard "
                mSqlstr = mSqlstr + " Where Payitem = '" + SqlText(TxtYear.Text) + "-" + SqlText(Mid(ComboMonth.Text, 1, 2)) + "' "
                ' This query has no Billingstatus or Refdoctype filter; only the month period
                ' limits it.
                mSqlstr = mSqlstr + "Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
                End Select
                myDs = New System.Data.DataSet
                myAdapter.Fill(myDs, "View_arcard")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_arcard").Rows.Count = 0 Then
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        System.Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' Maximum is the row count and Value rises by one per row, so after the last row
                ' Value equals Maximum.
                ProgressBar.Maximum = myDs.Tables("View_arcard").Rows.Count
                ProgressBar.Value = 0
                ' The loop rewrites rows of the filled DataTable in place. RegData later registers
                ' this changed DataSet, so the report sees the computed values rather than the
                ' zeros from the query.
                For i = 0 To myDs.Tables("View_arcard").Rows.Count - 1
                    Me.Cursor = Cursors.WaitCursor
                    ' The four keys are implicitly converted from the row to strings. A DBNull in
                    ' any of them cannot convert, so the run ends in the Catch.
                    mPayitem = myDs.Tables("View_arcard").Rows(i)("Payitem")
                    mRoomcode = myDs.Tables("View_arcard").Rows(i)("Roomcode")
                    mArcarddoc = myDs.Tables("View_arcard").Rows(i)("Arcarddoc")
                    mCalccarddoc = myDs.Tables("View_arcard").Rows(i)("Calccarddoc")
                    ' Four passes sum the View_calccard amounts for the row's Calccarddoc, one
                    ' Paytype per pass: '11' goes into Roomprices, '12' into Waters, '13' into
                    ' Electrics and '10' into Others.
                    For mIndex = 1 To 4
                        mSqlstr = "Select SUM(Amount) As Amounts From View_calccard Where Docno = '" + SqlText(mCalccarddoc) + "' "
                        If mIndex = 1 Then
                            mSqlstr = mSqlstr + "And  Paytype = '11' "
                        ElseIf mIndex = 2 Then
                            mSqlstr = mSqlstr + "And  Paytype = '12' "
                        ElseIf mIndex = 3 Then
                            mSqlstr = mSqlstr + "And  Paytype = '13' "
                        ElseIf mIndex = 4 Then
                            mSqlstr = mSqlstr + "And  Paytype = '10' "
                        End If
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSqlstr
                            .Connection = myConn
                            mySqldr = .ExecuteReader()
                        End With
                        ' A SUM with no GROUP BY always returns one row, so HasRows is true even
                        ' when no detail matches. In that case the column receives DBNull instead
                        ' of keeping its zero.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If mIndex = 1 Then
                                myDs.Tables("View_arcard").Rows(i)("Roomprices") = mySqldr.Item("Amounts")
                            ElseIf mIndex = 2 Then
                                myDs.Tables("View_arcard").Rows(i)("Waters") = mySqldr.Item("Amounts")
                            ElseIf mIndex = 3 Then
                                myDs.Tables("View_arcard").Rows(i)("Electrics") = mySqldr.Item("Amounts")
                            ElseIf mIndex = 4 Then
                                myDs.Tables("View_arcard").Rows(i)("Others") = mySqldr.Item("Amounts")
                            End If
                        End If
                        mySqldr.Close()
                    Next
                    ' The water meter row for this period, room and card supplies the begin, end
                    ' and unit readings. The Payitem key is rebuilt from the form inputs rather
                    ' than read from the row; both are equal, because the main query filtered on
                    ' the same value.
                    mSqlstr = "Select * From Arcardwater  "
                    mSqlstr = mSqlstr + " Where  Payitem='" + SqlText(TxtYear.Text) + "-" + SqlText(Mid(ComboMonth.Text, 1, 2)) + "' "
                    mSqlstr = mSqlstr + " And Roomcode ='" + SqlText(mRoomcode) + "' "
                    mSqlstr = mSqlstr + " And Arcarddoc ='" + SqlText(mArcarddoc) + "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    ' Only the first matching meter row is read. When it exists, its Watermoney
                    ' replaces the Waters sum written by the second pass above.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDs.Tables("View_arcard").Rows(i)("Wmeterbegin") = mySqldr.Item("Waterbeginno")
                        myDs.Tables("View_arcard").Rows(i)("Wmeterend") = mySqldr.Item("Waterendno")
                        myDs.Tables("View_arcard").Rows(i)("Wmeterunit") = mySqldr.Item("Waterunit")
                        myDs.Tables("View_arcard").Rows(i)("Waters") = mySqldr.Item("Watermoney")
                    End If
                    mySqldr.Close()
                    ' The electric meter lookup mirrors the water one. When a row exists,
                    ' Electricmoney replaces the Electrics sum written by the third pass.
                    mSqlstr = "Select * From Arcardelectric  "
                    mSqlstr = mSqlstr + " Where  Payitem='" + SqlText(TxtYear.Text) + "-" + SqlText(Mid(ComboMonth.Text, 1, 2)) + "' "
                    mSqlstr = mSqlstr + " And Roomcode ='" + SqlText(mRoomcode) + "' "
                    mSqlstr = mSqlstr + " And Arcarddoc ='" + SqlText(mArcarddoc) + "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDs.Tables("View_arcard").Rows(i)("Emeterbegin") = mySqldr.Item("Electricbeginno")
                        myDs.Tables("View_arcard").Rows(i)("Emeterend") = mySqldr.Item("Electricendno")
                        myDs.Tables("View_arcard").Rows(i)("Emeterunit") = mySqldr.Item("Electricunit")
                        myDs.Tables("View_arcard").Rows(i)("Electrics") = mySqldr.Item("Electricmoney")
                    End If
                    mySqldr.Close()
                    ProgressBar.Value = ProgressBar.Value + 1
                Next
                Me.Cursor = Cursors.Default
                ProgressBar.Value = ProgressBar.Maximum
                mRepname = myReportPath + "\Rep_forecastbymonth.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(mRepname)
                mReport.Compile()
                ' The header for Type 13 shows only the month period, in the same form as Type 2.
                mReport("Showcondition") = LbMonth.Text + ":  " + TxtYear.Text + "-" + Mid(ComboMonth.Text, 1, 2)
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton13.Text
                mReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            ' The connection closes once all the checked blocks have run. The Finally closes it
            ' again on every path.
            myConn.Close()
        Catch ex As Exception
            ' Any exception from connecting, querying, loading or compiling a template, or
            ' rendering is shown with mErrorMsg before its message. The method then returns
            ' normally to its caller.
            System.Windows.Forms.MessageBox.Show(mErrorMsg + ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
        Finally
            ' Both the global cursor and the form's own cursor are reset, because the Type 13 loop
            ' sets Me.Cursor apart from Cursor.Current.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Cursor = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Escapes a value for use inside single-quoted SQL literals. Nothing becomes an empty string,
    ''' and each quote is doubled, so "it's" becomes "it''s". Other characters pass through
    ''' unchanged.
    ''' </summary>
    Private Function SqlText(ByVal mValue As String) As String
        If mValue Is Nothing Then Return ""
        mValue = Replace(mValue, "'", "''")
        ' On MySQL, type 2, backslashes are doubled as well, so "a\b" becomes "a\\b", because
        ' MySQL treats a backslash in a string literal as an escape by default. Neither
        ' replacement adds the other's character, so the order of the two steps does not change
        ' the result.
        If myDatabasetype = 2 Then mValue = Replace(mValue, "\", "\\")
        Return mValue
    End Function
#End Region

End Class
