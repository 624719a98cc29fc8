' Builds billing-detail reports from the View_billing view using one of seven selectable filters,
' and can also open the report designer. On load, the form translates itself from an optional
' language file, reads the user's open, print and design rights for this form, and resets the
' filter controls. Each option's CheckedChanged handler then shows, hides and places only the
' inputs that option uses. PrintData opens a fresh connection, builds SQL for the checked option,
' fills a DataSet, loads the matching .mrt template, and previews it or opens it in the designer.
' The connection, command, reader and adapter live in shared fields outside this class, so each
' routine creates new provider objects before using them.
Imports Stimulsoft.Report
Imports System.IO
Public Class Frm_repbillingdetail

    ''' <summary>
    ''' Permission flags hold "Y" or "N". CleckPermission overwrites them and PrintData checks them.
    ''' They keep their "Y" defaults when the Permission table has no row for this user and form, so
    ''' a missing row grants every right.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Set in Load after SetLanguage has run, so it holds the caption as the language file left it.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default user messages. SetLanguage replaces any message whose MSG key appears in the
    ''' language file. mErrorMsg is always shown with the exception text appended.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
 
    ''' <summary>
    ''' The order matters here. SetLanguage clears and refills the combo boxes before ClearText
    ''' selects items in them. Permission checking runs before ClearText, so the toolbar print and
    ''' design buttons are already disabled when the form is first reset.
    ''' </summary>
    Private Sub Frm_repbillingdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text           ' Get Text from Form design
        CleckPermission()
        ClearText()
        
    End Sub
    Private Sub SetLanguage()
        ' The language file is named after the form, for example "<startup
        ' folder>\Language\Frm_repbillingdetail.ns". If it does not exist, the designer texts and
        ' combo items stay as they are.
        Dim mLanguageFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(mLanguageFile) = False Then
            Exit Sub
        End If

        Dim strstream As StreamReader = File.OpenText(mLanguageFile)
        Using strstream
            Dim mLineoftext As String
            Dim mSplitChar() As String
            Dim mStr As String
            ' Both combos are emptied before reading, so their items come only from CMB lines in
            ' the file. ClearText later sets SelectedIndex on them, which needs enough items to
            ' exist, for example twelve months for ComboMonth.
            ComboMonth.Items.Clear()
            ComboTaxtype.Items.Clear()

            mLineoftext = strstream.ReadLine
            Do While Not mLineoftext Is Nothing
                ' Each line is comma separated and its first field is a tag. For a line like
                ' "MSG,NFD,..." the tag is "MSG", mSplitChar(1) is "NFD", and the whole array goes
                ' to the helper that extracts the text.
                mSplitChar = Split(mLineoftext, ",")
                mStr = Trim(mSplitChar(0))
                ' Control tags for labels, buttons, check boxes, tooltips, group boxes and tabs
                ' share one helper. The helper receives the tooltip component so that TOT lines
                ' can set tooltip text.
                If mStr = "LAB" Or mStr = "BTN" Or mStr = "CHB" Or mStr = "TOT" Or mStr = "GRB" Or mStr = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mSplitChar)
                End If
                If mStr = "RBT" Then
                    ShowLangRadio(Me, TabControl, mSplitChar)
                End If
                If mStr = "CMB" Then
                    ShowLangCombo(Me, TabControl, mSplitChar)
                End If
                If mStr = "FRM" Then
                    ShowLangForm(Me, mSplitChar)
                End If
                If mStr = "TST" Or mStr = "TSP" Then
                    ShowLangToolStrip(Me, mSplitChar)
                End If
                ' MSG lines replace one of the message fields, chosen by the key in the second
                ' field. Keys not listed here are read and ignored.
                If mStr = "MSG" Then
                    If mSplitChar(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mSplitChar(1), mSplitChar)
                    End If
                    If mSplitChar(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(mSplitChar(1), mSplitChar)
                    End If
                    If mSplitChar(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mSplitChar(1), mSplitChar)
                    End If
                    If mSplitChar(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mSplitChar(1), mSplitChar)
                    End If
                    If mSplitChar(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mSplitChar(1), mSplitChar)
                    End If
                End If
                mLineoftext = strstream.ReadLine
                ' Reading stops at the first blank or whitespace-only line, so lines after a gap
                ' in the file are never applied. Trim of Nothing gives an empty string in Visual
                ' Basic, so reaching end of file also leaves the loop through this test.
                If Trim(mLineoftext).Length = 0 Then
                    Exit Do
                End If
                'Now loop back and see if there is another line to read 
            Loop
            strstream.Close()
        End Using
    End Sub
    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        Else
            Return "@" & mName
        End If
    End Function
    ''' <summary>
    ''' Attaches a string parameter to any provider's command through late binding, because the
    ''' command arrives as Object. The name always gets "@", but OleDb binds by position, so callers
    ''' must add parameters in the same order as their markers appear in the SQL. A Nothing value
    ''' becomes an empty string.
    ''' </summary>
    Private Sub AddParam(ByVal mCommand As Object, ByVal mName As String, ByVal mValue As String)
        If mValue Is Nothing Then mValue = ""
        Dim mParam As Object = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        mCommand.Parameters.Add(mParam)
    End Sub
    ''' <summary>
    ''' Creates the provider-specific connection and command, then looks up this user's row for this
    ''' form in the Permission table. Print and design rights disable the matching toolbar buttons
    ''' when they are "N". PrintData rechecks the flags, so the F5 and F6 keys are blocked too.
    ''' </summary>
    Private Sub CleckPermission()
        ' The database type selects the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any
        ' other value leaves myConn and myCmd as they were before the call.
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

        Dim mySQL As String = ""
        Dim myFormName As String
        myFormName = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' With OleDb, the text is "Select * From Permission Where Usercode=? And Formname=?".
            ' Usercode must therefore be added before Formname, as the two calls below do.
            mySQL = "Select * From Permission Where Usercode=" & ParamMark("Usercode") & " "
            mySQL = mySQL & "And Formname=" & ParamMark("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                AddParam(myCmd, "Usercode", myUserCode)
                AddParam(myCmd, "Formname", myFormName)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. Values are upper-cased, so a stored "n" also
            ' denies the right.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                Me.mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                Me.mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' A denied open right only closes the connection here, and the form stays on
                ' screen with its controls usable.
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.close()
        End Try
    End Sub
   
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to the first option: a date range defaulting to today, with every code,
    ''' month, year and tax input hidden. Used on load, by the Clear button and by F4.
    ''' </summary>
    Private Sub ClearText()

        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False

        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.DateTime = Date.Now
        TxtDays.Visible = True
        TxtEndday.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        ' Years below 2500 are shifted to the Buddhist era, so 2024 becomes 2567. A system clock
        ' already showing a Buddhist-era year is kept as is.
        If Date.Now.Year < 2500 Then
            TxtYear.Text = Date.Now.Year + 543
        Else
            TxtYear.Text = Date.Now.Year
        End If
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False

        ' The month index is zero based, so March (month 3) selects item 2.
        ComboMonth.SelectedIndex = Date.Now.Month - 1
        ' mySetTax is a one-based setting. For example, "1" selects the first tax-type item and
        ' "2" the second. A value of 0 or less, or one beyond the item count, raises an error
        ' here.
        ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' If this actually changes the checked option, RadioButton1's CheckedChanged handler runs
        ' and rewrites TxtYear with the plain calendar year, without the 543 shift above.
        RadioButton1.Checked = True
    End Sub
   
    ''' <summary>
    ''' Keyboard shortcuts. Enter and Down move focus forward and Up moves it back by sending Tab or
    ''' Shift+Tab. F4 clears, F5 previews, F6 designs, F9 closes and F12 switches the caption
    ''' through SwitchMode.
    ''' </summary>
    Private Sub Frm_repbillingdetail_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D") 'Designing Report
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmLanguage As New Frm_language
                With FrmLanguage
                    .Location = New System.Drawing.Point(129, 101)
                    .ShowDialog()
                End With
            End If
        End If
    End Sub
    Private Sub Frm_repbillingdetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled so it is not passed on after KeyDown has already
        ' turned Enter into a Tab.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")  'P is Print data
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")  'D is Design Report
    End Sub
    ''' <summary>
    ''' Runs the checked report option. "P" previews and "D" opens the designer, and the matching
    ''' permission flag is checked first. Each option has its own If block with the same steps:
    ''' build SQL, create the provider adapter, add parameters, fill, check for rows, load the
    ''' template, set variables, then show or design.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If Me.mCanprint = "N" Then Exit Sub
        Else
            If Me.mCandesign = "N" Then Exit Sub
        End If

        ' A new connection is created for each run. No command is created here, because every
        ' adapter below builds its own SelectCommand on this connection.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myReport As New StiReport
        Dim mySQL As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Option 1 covers unbilled rows (Billingstatus 'N') with Refdoctype '1' whose Days
            ' fall within the two dates, both ends included. SeekDate turns each date into the
            ' literal the SQL needs.
            If RadioButton1.Checked = True Then
                'SQL Command
                mySQL = "Select * From View_billing "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mySQL = mySQL & " And Billingstatus= 'N' "
                mySQL = mySQL & " And Refdoctype= '1' "
                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "

                ' Each provider needs its own adapter and command class, so the adapter is rebuilt
                ' for every option on the connection opened above.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                ' An empty result stops only a preview. Design mode still opens the template with
                ' no data, so the layout can be edited when nothing matches.
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbyday.mrt"
                ' The script language is set before Load and Compile. The variables below are
                ' assigned after Compile so they reach the compiled report that gets rendered.
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                ' The condition line joins each label's caption with the entered value, for
                ' example "<LbDays text>:<start date>-<LbEndday text>:<end date>".
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton1.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Option 2 filters on the Payitem column alone, with no date range. The single
            ' parameter means marker order is not an issue here.
            If RadioButton2.Checked = True Then
                'SQL Command
                mySQL = "Select * From View_billing "
                mySQL = mySQL & " Where Payitem = " & ParamMark("Payitem") & " "
                mySQL = mySQL & " And Billingstatus= 'N' "
                mySQL = mySQL & " And Refdoctype= '1' "
                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                ' The value is the year text, a dash, and the first two characters of the selected
                ' month item. A year of 2567 with a month item starting "03" gives "2567-03". This
                ' assumes the month items begin with a two-digit number.
                AddParam(myAdapter.SelectCommand, "Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbypayitem.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                ' The condition line repeats the same year-month value that was passed as the
                ' Payitem parameter.
                myReport("Showcondition") = LbMonth.Text & ":  " & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton2.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Option 3 is the date range plus an optional Roomcode filter, with rows ordered by
            ' room first.
            If RadioButton3.Checked = True Then
                'SQL Command
                mySQL = "Select * From View_billing "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                ' With both codes, for example "A01" and "A10", the filter is Roomcode Between A01
                ' And A10. With only one code, it becomes an equality test on that code. With
                ' neither, there is no room filter at all. Blank input is judged after trimming,
                ' but the untrimmed text is what gets bound.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Roomcode Between " & ParamMark("Begincode") & " AND " & ParamMark("Endcode") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Roomcode = " & ParamMark("Endcode") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Roomcode = " & ParamMark("Begincode") & " "
                End If
                mySQL = mySQL & " And Billingstatus= 'N' "
                mySQL = mySQL & " And Refdoctype= '1' "
                mySQL = mySQL & " Order By Roomcode,Days,Docno,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                ' Begincode is added before Endcode, matching the marker order in the Between
                ' clause for OleDb. Each parameter is added only when its own marker was written,
                ' so a single-code filter gets exactly one parameter.
                If Trim(TxtBegin.Text).Length > 0 Then AddParam(myAdapter.SelectCommand, "Begincode", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddParam(myAdapter.SelectCommand, "Endcode", TxtEnd.Text)

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbyroomcode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text & " " & LbRoombegin.Text & ":" & TxtBegin.Text & "-" & LbRoomend.Text & ":" & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton3.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Option 4 is the date range with the same optional range or single-value logic
            ' applied to Arcarddoc. Results are ordered by Arcarddoc, then room, then Payitem.
            If RadioButton4.Checked = True Then
                'SQL Command
                mySQL = "Select * From View_billing "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Arcarddoc Between " & ParamMark("Begincode") & " AND " & ParamMark("Endcode") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Arcarddoc = " & ParamMark("Endcode") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Arcarddoc = " & ParamMark("Begincode") & " "
                End If
                mySQL = mySQL & " And Billingstatus= 'N' "
                mySQL = mySQL & " And Refdoctype= '1' "
                mySQL = mySQL & " Order By Arcarddoc,Roomcode,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                If Trim(TxtBegin.Text).Length > 0 Then AddParam(myAdapter.SelectCommand, "Begincode", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddParam(myAdapter.SelectCommand, "Endcode", TxtEnd.Text)

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbyarcarddoc.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text & " " & LbBegincard.Text & ":" & TxtBegin.Text & "-" & LbEndcard.Text & ":" & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton4.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Option 5 is the date range restricted to one tax type.
            If RadioButton5.Checked = True Then
                'SQL Command
                mySQL = "Select * From View_billing "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                ' The tax type is the first character of the selected combo item, placed straight
                ' into the SQL. For example, an item beginning "1" gives Taxtype = '1'.
                mySQL = mySQL & " And Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                mySQL = mySQL & " And Billingstatus= 'N' "
                mySQL = mySQL & " And Refdoctype= '1' "
                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbytaxtype.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text & " " & LbTaxtype.Text & ":" & ComboTaxtype.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton5.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Option 6 has the same date-range query as option 1, except that Billingstatus is 'C'
            ' instead of 'N', and it uses its own template.
            If RadioButton6.Checked = True Then
                'SQL Command
                mySQL = "Select * From View_billing "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mySQL = mySQL & " And Billingstatus= 'C' "
                mySQL = mySQL & " And Refdoctype= '1' "
                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbycancel.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton6.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Option 7 is the date range for unbilled rows with the optional Acccode range or
            ' single-value filter. The account condition follows the status tests here, but the
            ' parameters still appear in Begincode-then-Endcode order.
            If RadioButton7.Checked = True Then
                'SQL Command
                mySQL = "Select  * From View_billing "
                mySQL = mySQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mySQL = mySQL & " And Billingstatus ='N' "
                mySQL = mySQL & " And Refdoctype= '1' "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Acccode Between " & ParamMark("Begincode") & " And " & ParamMark("Endcode") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Acccode = " & ParamMark("Endcode") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Acccode = " & ParamMark("Begincode") & " "
                End If
                ' This fragment has no leading space. It relies on the trailing space left by the
                ' previous piece of SQL.
                mySQL = mySQL & "Order by Roomcode, Acccode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                If Trim(TxtBegin.Text).Length > 0 Then AddParam(myAdapter.SelectCommand, "Begincode", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddParam(myAdapter.SelectCommand, "Endcode", TxtEnd.Text)

                Dim myDataSet As New DataSet
                myAdapter.Fill(myDataSet, "View_billing")
                If mChkprintdata = "P" Then
                    If myDataSet.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Load a report and show it
                Dim mPath1 As String = ""
                mPath1 = myReportPath & "\Rep_billingdetailbyacccode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(mPath1)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text & " " & LbAcccode.Text & ":" & TxtBegin.Text & "-" & LbEndacccode.Text & ":" & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton7.Text
                myReport.RegData(myDataSet)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' The connection is closed on success. The Finally block closes it again, and on the
            ' early Exit Sub paths too, because Finally also runs when the sub exits from inside
            ' the Try.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the lookup dialog that fits the current option: rooms for option 3,
    ''' accounts-receivable cards for option 4, account codes for option 7. The dialog returns its
    ''' choice through the shared myFormParameterStrA field, and a non-blank result is copied into
    ''' the start code box.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton3.Checked = True Then
            Dim FrmSeekroomcode As New Frm_seekroomcode
            With FrmSeekroomcode
                .Location = New System.Drawing.Point(129, 101)
                .ShowDialog(Me)
            End With
        ElseIf RadioButton4.Checked = True Then
            Dim FrmSeekarcard As New Frm_seekarcard
            With FrmSeekarcard
                .Location = New System.Drawing.Point(129, 101)
                .ShowDialog(Me)
            End With
        ElseIf RadioButton7.Checked = True Then
            Dim FrmSeekacccode As New Frm_seekacccode
            With FrmSeekacccode
                .Location = New System.Drawing.Point(129, 101)
                ' The account lookup's LbChktype label is blanked before the dialog opens. The
                ' lookup form reads it to decide what to list.
                .LbChktype.Text = ""
                .ShowDialog(Me)
            End With
        End If
        ' The shared field is not cleared here, so a blank selection leaves TxtBegin unchanged
        ' only if the dialog itself blanks the field.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' Same lookup flow as the start-code button, but the chosen value goes into the end code box.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton3.Checked = True Then
            Dim FrmSeekroomcode As New Frm_seekroomcode
            With FrmSeekroomcode
                .Location = New System.Drawing.Point(129, 101)
                .ShowDialog(Me)
            End With
        ElseIf RadioButton4.Checked = True Then
            Dim FrmSeekarcard As New Frm_seekarcard
            With FrmSeekarcard
                .Location = New System.Drawing.Point(129, 101)
                .ShowDialog(Me)
            End With
        ElseIf RadioButton7.Checked = True Then
            Dim FrmSeekacccode As New Frm_seekacccode
            With FrmSeekacccode
                .Location = New System.Drawing.Point(129, 101)
                .LbChktype.Text = ""
                .ShowDialog(Me)
            End With
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Puts the controls into option 1's state: only the date range is visible, and the code boxes
    ''' are emptied so no earlier code can reach another query.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        ' The year is written as the calendar year with no Buddhist-era shift, unlike ClearText.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 2 hides the date range and shows only the month and year inputs. Those inputs are
    ''' then moved into the spot the date inputs use on screen.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbDays.Visible = False
        LbEndday.Visible = False
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = True
        ComboMonth.Visible = True
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        ' Fixed pixel positions put the month and year side by side on one row. Resizing the form
        ' layout means updating these coordinates.
        LbMonth.Location = New System.Drawing.Point(553, 37)
        ComboMonth.Location = New System.Drawing.Point(669, 33)
        LbYear.Location = New System.Drawing.Point(740, 36)
        TxtYear.Location = New System.Drawing.Point(771, 33)
    End Sub

    ''' <summary>
    ''' Option 3 shows the date range plus room-code start and end boxes with their lookup buttons.
    ''' The shared TxtBegin and TxtEnd boxes are emptied and moved beside the room labels.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        ' TxtBegin, TxtEnd and both lookup buttons are shared by options 3, 4 and 7. Each of those
        ' handlers moves them to the same coordinates next to its own labels.
        LbRoombegin.Location = New System.Drawing.Point(553, 89)
        TxtBegin.Location = New System.Drawing.Point(669, 86)
        LbRoomend.Location = New System.Drawing.Point(553, 115)
        TxtEnd.Location = New System.Drawing.Point(669, 112)
        BtnSeekbegin.Location = New System.Drawing.Point(829, 84)
        BtnSeekend.Location = New System.Drawing.Point(829, 110)
    End Sub

    ''' <summary>
    ''' Option 4 reuses the shared code boxes and lookup buttons, labelled for accounts-receivable
    ''' cards. The boxes are cleared, so room codes typed for option 3 are not carried over.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = True
        LbEndcard.Visible = True
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        LbBegincard.Location = New System.Drawing.Point(553, 89)
        TxtBegin.Location = New System.Drawing.Point(669, 86)
        LbEndcard.Location = New System.Drawing.Point(553, 115)
        TxtEnd.Location = New System.Drawing.Point(669, 112)
        BtnSeekbegin.Location = New System.Drawing.Point(829, 84)
        BtnSeekend.Location = New System.Drawing.Point(829, 110)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to RadioButton5. It shows the date range and the
    ''' tax-type combo, and keeps the combo's current selection.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = True
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = True
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Wired to RadioButton6. It shows only the date range, as option 6's query needs.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        ' The tax-type selection goes back to the first item while the combo is hidden, so option
        ' 5 starts from that item the next time it is chosen.
        ComboTaxtype.SelectedIndex = 0
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Wired to RadioButton7. It shows the date range plus account-code start and end boxes with
    ''' lookup buttons, placed at the same coordinates the other code options use.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = True
        LbEndacccode.Visible = True
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Text = Year(Date.Now)
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        LbAcccode.Location = New System.Drawing.Point(553, 89)
        TxtBegin.Location = New System.Drawing.Point(669, 86)
        LbEndacccode.Location = New System.Drawing.Point(553, 115)
        TxtEnd.Location = New System.Drawing.Point(669, 112)
        BtnSeekbegin.Location = New System.Drawing.Point(829, 84)
        BtnSeekend.Location = New System.Drawing.Point(829, 110)
    End Sub

    ''' <summary>
    ''' Acts only while option 7 is checked. The first month item hides the year inputs and any
    ''' other item shows them. No other option reacts to month changes here.
    ''' </summary>
    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        If RadioButton7.Checked = True Then
            If ComboMonth.SelectedIndex = 0 Then
                LbYear.Visible = False
                TxtYear.Visible = False
            Else
                LbYear.Visible = True
                TxtYear.Visible = True
            End If
        End If
    End Sub
End Class
