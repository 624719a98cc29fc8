''' <summary>
''' Lets the user pick one of seven billing report modes, filter the billing data by a date range
''' plus a mode-specific code range, tax type or status, and then preview or design a Stimulsoft
''' report over the result. On load the form applies the language file, then reads the user's
''' permission row, and closes itself if opening is denied. The radio-button handlers and ClearText
''' only show and hide the filter controls. PrintData reads those same controls to build the SQL,
''' bind the parameters and choose the report template. Connection, adapter and reader objects are
''' shared module-level variables that each method replaces and closes itself.
''' </summary>
Public Class Frm_repbillingother
    ''' <summary>
    ''' Permission flags start as "Y" and are only ever compared against "N", so a missing
    ''' permission row, a failed lookup or any other stored value leaves the action allowed.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"

    ''' <summary>
    ''' Captured after SetLanguage, so it holds the title as translated by the language file rather
    ''' than the designer text.
    ''' </summary>
    Private mFormtext As String = ""

    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False

    ''' <summary>
    ''' Default message texts, each replaced when the language file has a matching MSG line (ERR,
    ''' WAN1, WAN2, NFD, DUP); mErrorMsg is used as a prefix in front of an exception's message.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order matters here: the language file is created and applied before the permission
    ''' check, so that any error shown by CleckPermission already uses the translated mErrorMsg.
    ''' Closing when opening is denied happens before ClearText, so the filter controls of a denied
    ''' form are never initialised.
    ''' </summary>
    Private Sub Frm_repbillother_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        If mCanopen = "N" Then
            Me.Close()
            Exit Sub
        End If
        ClearText()
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder as comma-separated lines, where
    ''' the first field is a prefix that picks the helper applying the line. If the file is missing,
    ''' the designer texts and default messages stay as they are.
    ''' </summary>
    Private Sub SetLanguage()
        Dim strFileLang As String
        strFileLang = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(strFileLang) Then
            Exit Sub
        End If
        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(strFileLang)
            ' The tax-type list is emptied only when a language file exists; after this,
            ' ClearText's SelectedIndex = 0 needs at least one item in the list, or it throws.
            ComboTaxtype.Items.Clear()

            Dim strLine As String
            strLine = MyReader.ReadLine()
            Do Until strLine Is Nothing
                Dim strVb() As String
                Dim strPrefix As String
                ' Fields are split on every comma with no quoting, so a translated text containing
                ' a comma arrives in extra fields.
                strVb = Split(strLine, ",")
                strPrefix = Trim(strVb(0))
                If strPrefix = "LAB" Or strPrefix = "BTN" Or strPrefix = "CHB" Or strPrefix = "TOT" Or strPrefix = "GRB" Or strPrefix = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strVb)
                End If
                If strPrefix = "RBT" Then
                    ShowLangRadio(Me, TabControl, strVb)
                End If
                If strPrefix = "CMB" Then
                    ShowLangCombo(Me, TabControl, strVb)
                End If
                If strPrefix = "FRM" Then
                    ShowLangForm(Me, strVb)
                End If
                If strPrefix = "TST" Or strPrefix = "TSP" Then
                    ShowLangToolStrip(Me, strVb)
                End If
                ' For MSG lines the second field is the message key; for example a line whose
                ' second field is NFD replaces mNotFoundMsg with whatever ShowLangMSG returns for
                ' that line.
                If strPrefix = "MSG" Then
                    If strVb(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(strVb(1), strVb)
                    If strVb(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strVb(1), strVb)
                    If strVb(1) = "DUP" Then mDupMsg = ShowLangMSG(strVb(1), strVb)
                    If strVb(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strVb(1), strVb)
                    If strVb(1) = "ERR" Then mErrorMsg = ShowLangMSG(strVb(1), strVb)
                End If
                strLine = MyReader.ReadLine()
                ' Reading stops at the end of the file and also at the first blank or
                ' whitespace-only line, so any entries after a blank line are never applied.
                If Trim(strLine).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using
    End Sub
    Private Function ParamMark(ByVal strName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & strName
    End Function
    Private Sub AddCodeParams(ByVal myCommand As Object)
        If Trim(TxtBegin.Text).Length > 0 Then myCommand.Parameters.AddWithValue(ParamMark("Begincode"), TxtBegin.Text)
        If Trim(TxtEnd.Text).Length > 0 Then myCommand.Parameters.AddWithValue(ParamMark("Endcode"), TxtEnd.Text)
    End Sub
    ''' <summary>
    ''' Creates a fresh connection and command for the configured provider, looks up the Permission
    ''' row for the current user and this form's Name, and copies the three flags into the module
    ''' fields. The toolbar buttons are disabled here as well, and PrintData re-checks the flags
    ''' because the F5 and F6 keys bypass the toolbar.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim strSql As String = ""
        Dim myFrm As String = Me.Name
        Try
            ' The shared connection is recreated just above, so this only guards against reusing
            ' an open object; the connection string comes from the global myStrConn.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            With myConn
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Uses parameters for user code and form name; appending "" turns a Nothing user code
            ' into an empty string, so a value is always bound.
            strSql = "Select * From Permission Where Usercode=" + ParamMark("Usercode") + " "
            strSql = strSql + "And Formname=" & ParamMark("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Parameters.AddWithValue(ParamMark("Usercode"), myUserCode & "")
                .Parameters.AddWithValue(ParamMark("Formname"), myFrm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read; if several rows match the user and form, the
            ' others are ignored.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased so a stored "n" also denies; a DBNull becomes an empty
                ' string, which counts as allowed.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any failure the flags keep their "Y" defaults, so the form stays open with
            ' printing and designing enabled after the message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to the by-day mode: only the two date pickers are shown, both set to today,
    ''' and the code boxes are emptied. It then checks RadioButton1, which fires
    ''' RadioButton01_CheckedChanged if another mode was selected, and that handler applies the same
    ''' layout again.
    ''' </summary>
    Private Sub ClearText()
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = False


        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtDays.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtEndday.DateTime = Date.Now

        TxtBegin.Visible = False
        TxtBegin.Text = ""

        TxtEnd.Visible = False
        TxtEnd.Text = ""

        ComboTaxtype.Visible = False
        ' Resets the tax type to the first list entry; PrintData later takes the first character
        ' of this text as the Taxtype code.
        ComboTaxtype.SelectedIndex = 0
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        RadioButton1.Checked = True
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts: Enter and Down move focus forward and Up moves it back by sending Tab or
    ''' Shift+Tab, F4 clears, F5 previews, F6 designs, F9 closes and F12 switches the title via
    ''' SwitchMode. The F5 and F6 keys go through the same permission checks inside PrintData as the
    ''' toolbar buttons.
    ''' </summary>
    Private Sub Frm_repbillother_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L is ignored when myVersion is "SS"; otherwise the form's Name is placed in the
            ' shared myFormParameterStrA before Frm_language opens modally.
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim mFrm As New Frm_language
            mFrm.Location = New Point(129, 101)
            mFrm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, so the Enter already turned into a Tab in KeyDown does
    ''' not also reach the focused control as a keystroke.
    ''' </summary>
    Private Sub Frm_repbillother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Builds and shows the report for the checked mode; "P" previews and any other value opens the
    ''' designer. Each mode block follows the same steps: SQL over the date range, an optional code
    ''' filter with matching parameters, a fill into a DataSet table named "Billinghead", an empty
    ''' check in preview only, then load, compile, variables, data and show. Each block runs only
    ''' when its radio button is checked.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Permission is checked again because the F5 and F6 keys call this directly even when the
        ' toolbar buttons are disabled.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' Only the connection is created here; each mode block creates its own adapter and command
        ' on this connection, matching the same provider switch.
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDts As DataSet
        Dim myRpt As New Stimulsoft.Report.StiReport
        Dim strSql As String = ""
        Try
            ' The wait cursor is restored in Finally, and also just before the no-data message so
            ' the message box is not shown with a busy cursor.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If RadioButton1.Checked = True Then
                strSql = "Select * From Billinghead "
                ' Dates are inlined through SeekDate rather than bound as parameters, and only the
                ' date part of each picker is used; for example, picking the same day in both
                ' pickers gives a one-day range, since BETWEEN includes both ends.
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                strSql = strSql + " And Billingstatus= 'N' "
                strSql = strSql + " And Refdoctype= '2' "
                strSql = strSql + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                myDts = New DataSet
                myAdapter.Fill(myDts, "Billinghead")
                ' The no-data stop applies only to preview; in design mode the template opens even
                ' with zero rows, so a layout can be edited without matching data.
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                ' Template files are resolved under the global myReportPath, one .mrt per mode; a
                ' missing file raises an exception that the Catch below reports.
                crs = myReportPath & "\Rep_billingotherbyday.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                ' Variables are assigned after Compile; the indexer on the compiled report is
                ' where Showcondition, Companyname, Companytel, Printname and Showtitle are set.
                myRpt.Compile()
                ' Showcondition repeats the user's filter as label/value pairs for the report
                ' header, using the visible labels' current (translated) texts.
                myRpt("Showcondition") = LbDays.Text + "  " + TxtDays.Text + "  " + LbEndday.Text + "  " + TxtEndday.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton1.Text
                ' Registers the whole DataSet, so the template finds its data under the table name
                ' "Billinghead".
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
            If RadioButton2.Checked = True Then
                strSql = "Select * From Billinghead "
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                strSql = strSql + " And Billingstatus= 'N' "
                strSql = strSql + " And Refdoctype= '2' "


                ' Room-code filter: both boxes give an inclusive BETWEEN; a single filled box
                ' gives an equality test on that value; both blank adds no filter. For example,
                ' Begin "101" and End "105" match rooms 101 through 105 by the database's string
                ' or number comparison.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Roomcode Between " + ParamMark("Begincode") + " AND " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Roomcode = " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    strSql = strSql + " And Roomcode = " + ParamMark("Begincode") + " "
                End If
                strSql = strSql + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                ' Binds only the placeholders written just above; it must follow the SQL text and
                ' use the same blank tests, or the count and order of "?" values for OleDb would
                ' not match.
                AddCodeParams(myAdapter.SelectCommand)
                myDts = New DataSet
                myAdapter.Fill(myDts, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                crs = myReportPath & "\Rep_billingotherbyroomcode.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                myRpt.Compile()
                myRpt("Showcondition") = LbDays.Text + "  " + TxtDays.Text + "  " + LbEndday.Text + "  " + TxtEndday.Text + " " + LbRoombegin.Text + "  " + TxtBegin.Text + "  " + LbRoomend.Text + "  " + TxtEnd.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton2.Text
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
            ' Same range logic as the room mode, applied to Arcarddoc, with its own template and
            ' the card labels in Showcondition.
            If RadioButton3.Checked = True Then
                strSql = "Select * From Billinghead "
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                strSql = strSql + " And Billingstatus= 'N' "
                strSql = strSql + " And Refdoctype= '2' "

                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Arcarddoc Between " + ParamMark("Begincode") + " AND " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Arcarddoc = " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    strSql = strSql + " And Arcarddoc = " + ParamMark("Begincode") + " "
                End If
                strSql = strSql + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                AddCodeParams(myAdapter.SelectCommand)
                myDts = New DataSet
                myAdapter.Fill(myDts, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                crs = myReportPath & "\Rep_billingotherbyarcarddoc.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                myRpt.Compile()
                myRpt("Showcondition") = LbDays.Text + "  " + TxtDays.Text + "  " + LbEndday.Text + "  " + TxtEndday.Text + " " + LbBegincard.Text + "  " + TxtBegin.Text + "  " + LbEndcard.Text + "  " + TxtEnd.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton3.Text
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
            ' Same range logic applied to Doccode; the condition text uses the ar-code labels, and
            ' the template file is the byarcode one.
            If RadioButton4.Checked = True Then
                strSql = "Select * From Billinghead "
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                strSql = strSql + " And Billingstatus= 'N' "
                strSql = strSql + " And Refdoctype= '2' "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Doccode Between " + ParamMark("Begincode") + " AND " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Doccode = " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    strSql = strSql + " And Doccode = " + ParamMark("Begincode") + " "
                End If
                strSql = strSql + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                AddCodeParams(myAdapter.SelectCommand)
                myDts = New DataSet
                myAdapter.Fill(myDts, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                crs = myReportPath & "\Rep_billingotherbyarcode.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                myRpt.Compile()
                myRpt("Showcondition") = LbDays.Text + "  " + TxtDays.Text + "  " + LbEndday.Text + "  " + TxtEndday.Text + " " + LbBeginarcode.Text + "  " + TxtBegin.Text + "  " + LbEndarcode.Text + "  " + TxtEnd.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton4.Text
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
            If RadioButton5.Checked = True Then
                strSql = "Select * From Billinghead "
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                strSql = strSql + " And Billingstatus= 'N' "
                strSql = strSql + " And Refdoctype= '2' "
                ' The tax type is not bound as a parameter: the first character of the combo's
                ' text is quoted directly into the SQL. For example, a list entry whose text
                ' starts with "1" filters Taxtype = '1'; an empty combo text gives Taxtype = ''.
                strSql = strSql + " And Taxtype ='" + Mid(ComboTaxtype.Text, 1, 1) + "' "
                strSql = strSql + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                myDts = New DataSet
                myAdapter.Fill(myDts, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                crs = myReportPath & "\Rep_billingotherbytaxtype.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                myRpt.Compile()
                myRpt("Showcondition") = LbDays.Text + "  " + TxtDays.Text + " - " + LbEndday.Text + "  " + TxtEndday.Text + "  " + LbTaxtype.Text + "  " + ComboTaxtype.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton5.Text
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
            If RadioButton6.Checked = True Then
                strSql = "Select * From Billinghead "
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                ' The only mode that selects Billingstatus 'C' instead of 'N'; it has no code
                ' filter, so AddCodeParams is not called.
                strSql = strSql + " And Billingstatus= 'C' "
                strSql = strSql + " And Refdoctype= '2' "
                strSql = strSql + " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                myDts = New DataSet
                myAdapter.Fill(myDts, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                crs = myReportPath & "\Rep_billingotherbycancel.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                myRpt.Compile()
                myRpt("Showcondition") = LbDays.Text + "  " + TxtDays.Text + "  " + LbEndday.Text + "  " + TxtEndday.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton6.Text
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
            ' Summary mode: reads the View_billing view, sums quantity, discount, trade, tax and
            ' amount per room, card, document details, account code and use count, and orders the
            ' result by room and account. The account-code range follows the same one-box/two-box
            ' rules as the other code modes.
            If RadioButton7.Checked = True Then
                strSql = "Select  Roomcode,Arcarddoc,Doctitle,Docname,Docaddr1,Docaddr2,Doctel, "
                strSql = strSql + " Acccode,Accdes,Usecount,Sum(Quan) As Quans,Sum(Reduceitemmoney) As Reduceitemmoneys, "
                strSql = strSql + " Sum(MoneyTrade) As MoneyTrades,Sum(Moneytax) As Moneytaxs,SUM(Amount) As Amounts "
                strSql = strSql + " From View_billing "
                strSql = strSql + " Where Days Between " + SeekDate(TxtDays.DateTime.Date) + " And " + SeekDate(TxtEndday.DateTime.Date) + "  "
                strSql = strSql + " And Billingstatus ='N' "
                strSql = strSql + " And Refdoctype= '2' "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Acccode Between " + ParamMark("Begincode") + " And " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    strSql = strSql + " And Acccode = " + ParamMark("Endcode") + " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    strSql = strSql + " And Acccode = " + ParamMark("Begincode") + " "
                End If
                ' Every non-aggregated column in the select list appears here as well, which the
                ' GROUP BY requires on the supported databases; adding a plain column above needs
                ' a matching entry here.
                strSql = strSql + "Group by Arcarddoc,Roomcode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel,Acccode,"
                strSql = strSql + "Accdes,Usecount "
                strSql = strSql + "Order by Roomcode, Acccode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(strSql, myConn)
                End Select
                AddCodeParams(myAdapter.SelectCommand)
                myDts = New DataSet
                ' The summary rows are stored under the table name "Billinghead" too, so this
                ' mode's template uses the same data source name as the others.
                myAdapter.Fill(myDts, "Billinghead")
                If mChkprintdata = "P" Then
                    If myDts.Tables("Billinghead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim crs As String
                crs = myReportPath & "\Rep_billingotherbyacccode.mrt"
                myRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myRpt.Load(crs)
                myRpt.Compile()
                ' Unlike the other modes, this condition uses ":" and "-" separators, and it
                ' prints the account labels even when both code boxes are blank.
                myRpt("Showcondition") = LbDays.Text + ":" + TxtDays.Text + "-" + LbEndday.Text + ":" + TxtEndday.Text + " " + LbAcccode.Text + ":" + TxtBegin.Text + "-" + LbEndacccode.Text + ":" + TxtEnd.Text
                myRpt("Companyname") = myCompanyName
                myRpt("Companytel") = myCompanyTel
                myRpt("Printname") = myUserName
                myRpt("Showtitle") = RadioButton7.Text
                myRpt.RegData(myDts)
                If mChkprintdata = "P" Then
                    myRpt.Show()
                Else
                    myRpt.Design()
                End If
            End If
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
    ''' Opens the lookup dialog that matches the checked mode; modes 1, 5 and 6 open nothing, and
    ''' their seek buttons are hidden anyway. The selected code is read back from the shared
    ''' myFormParameterStrA after the modal dialog closes.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Then
            Dim myFrm1 As New Frm_seekroomcode
            myFrm1.Location = New Point(129, 101)
            myFrm1.ShowDialog(Me)
        End If

        If RadioButton3.Checked = True Then
            Dim myFrm2 As New Frm_seekarcard
            myFrm2.Location = New Point(129, 101)
            myFrm2.ShowDialog(Me)
        End If

        If RadioButton4.Checked = True Then
            Dim myFrm2 As New Frm_seekarcode
            myFrm2.Location = New Point(129, 101)
            myFrm2.ShowDialog(Me)
        End If

        If RadioButton7.Checked = True Then
            Dim myFrmAcccode As New Frm_seekacccode
            myFrmAcccode.Location = New Point(129, 101)
            ' The seek dialog's LbChktype label is blanked before it is shown.
            myFrmAcccode.LbChktype.Text = ""
            myFrmAcccode.ShowDialog(Me)
        End If
        ' The variable is not cleared before the dialog opens, so a nonblank value left from an
        ' earlier use is copied too; a blank value leaves TxtBegin unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' Mirrors BtnSeekbegin_Click, with the same dialog choice per mode, but writes the chosen code
    ''' into TxtEnd.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton2.Checked = True Then
            Dim myFrm1 As New Frm_seekroomcode
            myFrm1.Location = New Point(129, 101)
            myFrm1.ShowDialog(Me)
        End If

        If RadioButton3.Checked = True Then
            Dim myFrm2 As New Frm_seekarcard
            myFrm2.Location = New Point(129, 101)
            myFrm2.ShowDialog(Me)
        End If

        If RadioButton4.Checked = True Then
            Dim myFrm2 As New Frm_seekarcode
            myFrm2.Location = New Point(129, 101)
            myFrm2.ShowDialog(Me)
        End If

        If RadioButton7.Checked = True Then
            Dim myFrmAcccode As New Frm_seekacccode
            myFrmAcccode.Location = New Point(129, 101)
            myFrmAcccode.LbChktype.Text = ""
            myFrmAcccode.ShowDialog(Me)
        End If
        ' Same read-back rule as for the begin code: only a nonblank shared value replaces TxtEnd.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' By-day layout: only the date range is visible, and the code boxes are emptied so hidden text
    ''' cannot feed a filter or parameter later. The handler also runs when the button is being
    ''' unchecked, because it does not test Checked.
    ''' </summary>
    Private Sub RadioButton01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = False


        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False

        TxtBegin.Text = ""
        TxtEnd.Text = ""

        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Room-code layout: shows the room labels, both code boxes and both seek buttons, and clears
    ''' the boxes so codes from another mode do not carry over into the room filter.
    ''' </summary>
    Private Sub RadioButton02_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""


        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Card layout: same as the room layout but with the card labels; PrintData's RadioButton3
    ''' block filters Arcarddoc with these boxes.
    ''' </summary>
    Private Sub RadioButton03_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = True
        LbEndcard.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""


        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Ar-code layout: shows the ar-code labels with the code boxes and seek buttons; PrintData's
    ''' RadioButton4 block applies the boxes to Doccode.
    ''' </summary>
    Private Sub RadioButton04_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = True
        LbEndarcode.Visible = True
        LbTaxtype.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""


        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Tax-type layout: hides and clears the code boxes and shows only the tax-type label and
    ''' combo, whose first character becomes the filter value.
    ''' </summary>
    Private Sub RadioButton05_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = True


        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False

        TxtBegin.Text = ""
        TxtEnd.Text = ""

        ComboTaxtype.Visible = True
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Cancelled-bills layout: date range only; the code boxes are cleared and hidden, since the
    ''' status 'C' query has no code filter.
    ''' </summary>
    Private Sub RadioButton06_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = False


        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False

        TxtBegin.Text = ""
        TxtEnd.Text = ""

        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Account-code layout: shows the account labels, code boxes and seek buttons; the seek buttons
    ''' open Frm_seekacccode, and the boxes drive the summary query's Acccode filter.
    ''' </summary>
    Private Sub RadioButton07_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbTaxtype.Visible = False


        LbAcccode.Visible = True
        LbEndacccode.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""

        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

End Class
