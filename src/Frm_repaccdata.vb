''' <summary>
''' Builds and shows accounting reports from View_accdata in nine modes, each chosen by a radio
''' button, as a Stimulsoft preview or in the report designer. On load the form applies language
''' texts, reads the user's Permission row for this form and resets the inputs to the first mode;
''' the radio handlers then show only the date, year and code inputs that the chosen mode reads.
''' PrintData opens the shared connection for the configured database type, fills a DataSet per
''' mode, adds opening balances or monthly totals from extra Sum queries, passes condition texts and
''' company data as report variables, and closes the connection in a Finally block. The lookup
''' buttons return codes through the shared myFormParameterStrA. PrintData reuses the shared myCmd
''' that CleckPermission creates, so CleckPermission has to run first.
''' </summary>
Public Class Frm_repaccdata


    ''' <summary>
    ''' Permission flags, one letter each. They start as "Y", so print and design stay allowed when
    ''' CleckPermission finds no Permission row; only an "N" read from the database turns an action
    ''' off.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the window title as it stands after SetLanguage has applied the language file. Load
    ''' captures it before anything else changes Me.Text.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' Default message texts. SetLanguage replaces them from MSG lines keyed ERR, WAN1, WAN2, NFD
    ''' and DUP. mErrorMsg is used as a prefix with the exception message appended after it, which
    ''' is why it ends with a space.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Private Sub Frm_repaccdata_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The order matters. The language file is created first and then read by SetLanguage, and
        ' only after that is the translated title stored in mFormtext. CleckPermission disables
        ' tool strip buttons and creates the shared command, and ClearText then puts the form into
        ' the first report mode.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form Name&gt;.ns next to the executable, one comma-separated entry per
    ''' line, and routes each line by its first field. LAB, BTN, CHB, TOT, GRB and TAB go to
    ''' ShowLangText, RBT to ShowLangRadio, CMB to ShowLangCombo, FRM to ShowLangForm, TST and TSP
    ''' to ShowLangToolStrip, and MSG to the message fields. Other first fields are ignored, and a
    ''' missing file leaves every default text in place.
    ''' </summary>
    Private Sub SetLanguage()
        Dim sourceFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(sourceFile) = True Then
            Exit Sub
        End If
        ' Using closes the reader even when one of the ShowLang helpers throws partway through the
        ' file.
        Using reader As IO.StreamReader = IO.File.OpenText(sourceFile)
            Dim text As String = reader.ReadLine
            Do While Not (text Is Nothing)
                ' Split does no quoting, so a text that contains a comma is cut into extra fields.
                ' words(0) is the category and, for MSG lines, words(1) is the key that is also
                ' passed to ShowLangMSG.
                Dim words() As String = Split(text, ",")
                Dim msgid As String = Trim(words(0))
                If msgid = "LAB" Or msgid = "BTN" Or msgid = "CHB" Or msgid = "TOT" Or msgid = "GRB" Or msgid = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If msgid = "RBT" Then
                    ShowLangRadio(Me, TabControl, words)
                End If
                If msgid = "CMB" Then
                    ShowLangCombo(Me, TabControl, words)
                End If
                If msgid = "FRM" Then
                    ShowLangForm(Me, words)
                End If
                If msgid = "TST" Or msgid = "TSP" Then
                    ShowLangToolStrip(Me, words)
                End If
                If msgid = "MSG" Then
                    If words(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(words(1), words)
                    End If
                    If words(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(words(1), words)
                    End If
                End If
                text = reader.ReadLine
                ' Reading stops at the first line that is empty or only spaces, so entries after a
                ' blank line are never applied. End of file also ends the loop here, because VB's
                ' Trim returns an empty string for Nothing.
                If Trim(text).Length = 0 Then Exit Do
            Loop
            reader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Creates the shared connection and command objects for the configured database type and looks
    ''' up the Permission row for the current user and this form's Name. PrintData later replaces
    ''' only the connection and keeps using myCmd from here, so this is where the provider-matched
    ''' command for the whole form comes from.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ' Sql server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' MySql server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim Formname As String = ""
        Dim mSql As String = ""
        Formname = Me.Name
        Try
            With myConn
                ' The shared connection may still be open from earlier use. ADO.NET does not allow
                ' ConnectionString to be changed on an open connection, so the connection is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Permission Where Usercode=@Usercode "
            mSql = mSql & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' Parameters are cleared before and after the query, so leftovers on the shared
                ' myCmd never attach to this query or to the next user of the command.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", Formname)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Read moves to the first row, and HasRows then tells whether the user has any entry
            ' for this form. The values are upper-cased, so a stored "n" blocks an action the same
            ' way as "N".
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The error is shown with the default or translated prefix. The flags keep whatever
            ' values they had, so a failure before the row is read leaves printing and design
            ' allowed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to the first report mode. The date inputs are visible and both set to
    ''' today, the code and year inputs are hidden and emptied, and the progress bar is reset.
    ''' Checking RadioButton1 also runs its CheckedChanged layout when it was not already checked.
    ''' </summary>
    Private Sub ClearText()

        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.DateTime = Date.Now
        TxtDays.Visible = True
        TxtEndday.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        ' Under Thai language the year box shows a Buddhist Era year, so 2024 becomes 2567. The <
        ' 2500 test keeps a year that is already in that era from being shifted twice. Modes 8 and
        ' 9 subtract 543 from any year above 2500 before querying.
        Dim yy As Integer = Date.Now.Year
        TxtYear.Text = yy
        If myLanguage = "TH" Then
            If yy < 2500 Then
                TxtYear.Text = yy + 543
            End If
        End If

        TxtYear.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts. Enter and Down move focus forward and Up moves it backward by sending
    ''' Tab or Shift+Tab. F4 clears, F5 previews, F6 opens the designer, F9 closes, and F12 replaces
    ''' the title with what SwitchMode returns. Ctrl+L opens the language form unless myVersion is
    ''' "SS".
    ''' </summary>
    Private Sub Frm_repaccdata_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
            Else
                ' The form name is passed to Frm_language through the shared myFormParameterStrA,
                ' the same variable the lookup dialogs use to return codes.
                myFormParameterStrA = Me.Name
                Dim SelectLanguage As New Frm_language
                SelectLanguage.Location = New Point(129, 101)
                SelectLanguage.ShowDialog()
            End If
        End If
    End Sub
    Private Sub Frm_repaccdata_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab. Marking the carriage-return character
        ' handled keeps it from also reaching the focused control.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Runs the report of whichever mode is checked. "P" opens a preview and any other value opens
    ''' the designer. Each of the nine mode blocks is a separate If on its own radio button, and
    ''' each builds its data, loads its own .mrt template, sets report variables and registers the
    ''' data. Any exception ends the run with a message, and Finally always resets the cursor and
    ''' closes the connection.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' This is the permission gate. "P" needs mCanprint and any other mode needs mCandesign. F5
        ' and F6 reach this method even when CleckPermission has disabled the tool strip buttons,
        ' so the check is repeated here.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' A new connection of the configured type is created on each call. myCmd stays the object
        ' from CleckPermission and is only rebound to this connection, while myAdapter is replaced
        ' for each query.
        Select Case myDatabasetype
            Case 0 ' Access
                myConn = New OleDb.OleDbConnection
            Case 1 ' Sql server
                myConn = New SqlClient.SqlConnection
            Case 2 ' MySql server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mSql As String = ""
        Dim smSql As String = ""
        ' One StiReport instance serves whichever mode runs, and it is loaded from that mode's
        ' template inside its block.
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim mReportfile As String = ""
        ' myDataset holds query rows for modes 1 to 6, sMyDataset holds the in-memory rows built
        ' for modes 7 to 9, and mds holds the book code list for mode 7.
        Dim myDataset As DataSet
        Dim sMyDataset As DataSet
        Dim mds As DataSet

        Try
            ' The wait cursor stays on until an early exit or the Finally block resets it.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Holds the balance before the report range, computed as receipts minus payments. It
            ' stays 0 when a mode skips the opening-balance query or the range is empty.
            Dim mAccounttotalbefright As Decimal = 0
            Dim yy As Integer
            Dim mm As Integer
            Dim Nday As DateTime
            ' Opening balances are summed from this fixed date, 1 January 2007 (2550 in Buddhist
            ' Era). New Date takes Gregorian year, month and day whatever the machine's culture.
            Nday = New Date(2007, 1, 1)
            ' sDate is the day before the range start, so opening balances cover Nday through that
            ' day and leave out the first report day. For example, a start of 15 March 2024 gives
            ' an sDate of 14 March 2024.
            Dim sDate As Date = DateAdd(DateInterval.Day, -1, TxtDays.DateTime.Date)
            ' Mode 1 selects every row with Accstatus "N" whose Days falls in the date range,
            ' ordered by day and document number, and adds an opening balance passed to the report
            ' as Totalremain.
            If RadioButton1.Checked = True Then
                mSql = "Select * From View_accdata "
                ' Dates go into the SQL as text produced by SeekDate, while the code filters in
                ' later modes use parameters. Between includes both end dates.
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date)
                mSql = mSql & " And " & SeekDate(TxtEndday.DateTime.Date)
                mSql = mSql & "  "
                mSql = mSql & " And Accstatus= '" & "N" & "' "
                mSql = mSql & " Order By Days,Docno "
                ' The adapter and command classes must match myConn's provider, so every query
                ' repeats this three-way switch on myDatabasetype.
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                ' A new DataSet is created for each run, so rows from an earlier report are never
                ' mixed in.
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_accdata")
                ' Only preview stops on an empty result. Design mode continues with an empty
                ' table, so the template can still be opened and edited.
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_accdata").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The opening balance is the Sum of Recvmoney and Paymoney over the earlier
                ' period, and it is queried only when the range itself has rows. For example,
                ' earlier receipts of 5,000 and payments of 3,200 give a Totalremain of 1,800.
                If myDataset.Tables("View_accdata").Rows.Count > 0 Then
                    mSql = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                    mSql = mSql & " Where Days Between " & SeekDate(Nday)
                    mSql = mSql & " And " & SeekDate(sDate)
                    mSql = mSql & "  "
                    mSql = mSql & " And Accstatus= '" & "N" & "' "
                    ' This query adds no parameters. It relies on the shared myCmd's parameter
                    ' collection being left empty, which every method here that adds parameters
                    ' ensures by clearing afterwards.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mrecvmoney, mpaymoney As Decimal
                    mrecvmoney = 0
                    mpaymoney = 0
                    ' HasRows is tested before Item because Read finds nothing on an empty result.
                    ' IsDBNull covers a Sum over no rows, which returns NULL and is read here as
                    ' 0.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                            mrecvmoney = mySqldr.Item("Recvmoneys")
                        End If
                        If Not IsDBNull(mySqldr.Item("Paymoneys")) Then
                            mpaymoney = mySqldr.Item("Paymoneys")
                        End If
                    End If
                    ' The reader is closed before any further command runs on the same connection.
                    ' SqlClient without multiple active result sets allows only one open reader
                    ' per connection.
                    mySqldr.Close()
                    mAccounttotalbefright = mrecvmoney - mpaymoney
                End If

                ' The template path is myReportPath plus a fixed file name for each mode. The
                ' script language is set to VB before Load and Compile, and the named variables
                ' are assigned only after Compile.
                mReportfile = myReportPath & "\" & "Rep_accdatabyday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                ' Showcondition is the filter text printed on the report. It is built from the
                ' on-screen labels and inputs, so it follows the language the labels were given.
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "  " & LbEndday.Text & ":" & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton1.Text
                myReport("Totalremain") = mAccounttotalbefright
                ' RegData registers the DataSet filled above, whose table Fill named View_accdata.
                myReport.RegData(myDataset)
                ' Show opens a preview window, and Design opens the report designer over the same
                ' registered data.
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 2 uses the date range plus an optional Bookcode filter. When both codes are
            ' filled, the filter is Between @Begin and @End. When only one is filled, it is an
            ' equality test on that code. When both are empty, no code filter is added.
            If RadioButton2.Checked = True Then
                mSql = "Select * From View_accdata "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date)
                mSql = mSql & " And " & SeekDate(TxtEndday.DateTime.Date)
                mSql = mSql & "  "
                ' For example, Begin "B01" with End empty selects Bookcode = 'B01' only, not
                ' everything from B01 upward. Trim is used only for the test, and the untrimmed
                ' box text is bound later.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Bookcode Between @Begin AND @End "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Bookcode = @End "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Bookcode = @Begin "
                End If
                mSql = mSql & " And Accstatus= '" & "N" & "' "
                mSql = mSql & " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                ' Parameters are added only when their placeholder appears in the SQL, and @Begin
                ' is always added before @End. OleDb binds parameters by position rather than by
                ' name, so this order must follow the order of the placeholders in the text.
                If InStr(mSql, "@Begin") > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If InStr(mSql, "@End") > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_accdata")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_accdata").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Mode 2 has no opening-balance query, so no Totalremain variable is set for this
                ' template.
                mReportfile = myReportPath & "\" & "Rep_accdatabybookcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "  " & LbEndday.Text & ":" & TxtEndday.Text & " " & LbBegin.Text & ":" & TxtBegin.Text & "-" & LbEnd.Text & ":" & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton2.Text
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 3 uses the same date range and Begin/End rules as mode 2, applied to Acccode
            ' instead of Bookcode.
            If RadioButton3.Checked = True Then
                mSql = "Select * From View_accdata "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date)
                mSql = mSql & " And " & SeekDate(TxtEndday.DateTime.Date)
                mSql = mSql & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Acccode Between @Begin AND @End "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Acccode = @End "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Acccode = @Begin "
                End If
                mSql = mSql & " And Accstatus= '" & "N" & "' "
                mSql = mSql & " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                If InStr(mSql, "@Begin") > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If InStr(mSql, "@End") > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_accdata")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_accdata").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mReportfile = myReportPath & "\" & "Rep_accdatabyacccode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text & " " & LbBegin.Text & ":" & TxtBegin.Text & "-" & LbEnd.Text & ":" & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton3.Text
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 4 uses the same date range and Begin/End rules, applied to Usercode. Its
            ' condition text uses the person labels.
            If RadioButton4.Checked = True Then
                mSql = "Select * From View_accdata "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date)
                mSql = mSql & " And " & SeekDate(TxtEndday.DateTime.Date)
                mSql = mSql & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode Between @Begin AND @End "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode = @End "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Usercode = @Begin "
                End If
                mSql = mSql & " And Accstatus= '" & "N" & "' "
                mSql = mSql & " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                If InStr(mSql, "@Begin") > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If InStr(mSql, "@End") > 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_accdata")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_accdata").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mReportfile = myReportPath & "\" & "Rep_accdatabypersoncode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text & " " & LbBeginperson.Text & ":" & TxtBegin.Text & "-" & LbEndperson.Text & ":" & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton4.Text
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 5 works like mode 1 but selects rows with Accstatus "C", and its opening
            ' balance also counts only "C" rows.
            If RadioButton5.Checked = True Then
                mSql = "Select * From View_accdata "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date)
                mSql = mSql & " And " & SeekDate(TxtEndday.DateTime.Date)
                mSql = mSql & "  "
                mSql = mSql & " And Accstatus= '" & "C" & "' "
                mSql = mSql & " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_accdata")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_accdata").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                If myDataset.Tables("View_accdata").Rows.Count > 0 Then
                    mSql = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                    mSql = mSql & " Where Days Between " & SeekDate(Nday)
                    mSql = mSql & " And " & SeekDate(sDate)
                    mSql = mSql & "  "
                    mSql = mSql & " And Accstatus= '" & "C" & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mrecvmoney, mpaymoney As Decimal
                    mrecvmoney = 0
                    mpaymoney = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                            mrecvmoney = mySqldr.Item("Recvmoneys")
                        End If
                        If Not IsDBNull(mySqldr.Item("Paymoneys")) Then
                            mpaymoney = mySqldr.Item("Paymoneys")
                        End If
                    End If
                    mySqldr.Close()
                    mAccounttotalbefright = mrecvmoney - mpaymoney
                End If

                mReportfile = myReportPath & "\" & "Rep_accdatabycanceldoc.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "  " & LbEndday.Text & ":" & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton5.Text
                myReport("Totalremain") = mAccounttotalbefright
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 6 takes one book code from TxtBegin and always applies it as Bookcode = @Begin,
            ' so an empty box is compared against an empty string. The opening balance is limited
            ' to the same book code.
            If RadioButton6.Checked = True Then
                mSql = "Select * From View_accdata "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date)
                mSql = mSql & " And " & SeekDate(TxtEndday.DateTime.Date)
                mSql = mSql & "  "
                mSql = mSql & " And Bookcode = @Begin "
                mSql = mSql & " And Accstatus= '" & "N" & "' "
                mSql = mSql & " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                ' With a single parameter, binding by position and binding by name agree for all
                ' three providers.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_accdata")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_accdata").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                If myDataset.Tables("View_accdata").Rows.Count > 0 Then
                    mSql = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                    mSql = mSql & " Where Days Between " & SeekDate(Nday)
                    mSql = mSql & " And " & SeekDate(sDate)
                    mSql = mSql & "  "
                    mSql = mSql & " And Accstatus= '" & "N" & "' "
                    mSql = mSql & " And Bookcode = @Begin "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        ' The parameters are cleared before use because myCmd may still hold
                        ' parameters from another query. They are cleared again afterwards because
                        ' later parameterless queries run on the same command.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Begin", TxtBegin.Text)
                        mySqldr = .ExecuteReader
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()

                    Dim mrecvmoney, mpaymoney As Decimal
                    mrecvmoney = 0
                    mpaymoney = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                            mrecvmoney = mySqldr.Item("Recvmoneys")
                        End If
                        If Not IsDBNull(mySqldr.Item("Paymoneys")) Then
                            mpaymoney = mySqldr.Item("Paymoneys")
                        End If
                    End If
                    mySqldr.Close()
                    mAccounttotalbefright = mrecvmoney - mpaymoney
                End If

                mReportfile = myReportPath & "\" & "Rep_accdatabybookremain.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text & "  " & LbEndday.Text & ":" & TxtEndday.Text & " " & LbBeginacc.Text & ":" & TxtBegin.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton6.Text
                myReport("Totalremain") = mAccounttotalbefright
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 7 reports one row per book code with its totals up to TxtDays. The result table
            ' is not read from the view; its shape is taken from Accdatahead through aliases, and
            ' its rows are built in memory.
            If RadioButton7.Checked = True Then
                smSql = " Select  Bookcode, Bookdes, Bookname, Bookacc, Totalrecvmoney, Totalpaymoney,"
                smSql = smSql & " Totalrecvmoney As Totalremain "
                smSql = smSql & " From Accdatahead "
                ' Filling with this Docno condition creates the Accdatahead table with the seven
                ' selected columns, including the alias Totalremain, so that NewRow below has
                ' every column the loop writes. The loop then adds one row per book code.
                smSql = smSql & " Where Docno ='" & "XXXXBLANKXXXX" & "' "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(smSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(smSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(smSql, myConn)
                End Select
                sMyDataset = New DataSet
                myAdapter.Fill(sMyDataset, "Accdatahead")
                ' All book codes are read into a separate DataSet, and each one drives one balance
                ' query below. A book with no movements still gets a row with all sums at 0.
                mSql = "Select * From Bookcode "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                mds = New DataSet
                myAdapter.Fill(mds, "Bookcode")
                Dim iRow As DataRow
                ProgressBar.Value = 0
                ' The progress bar counts book codes, and the loop sets its Value from 0 up to one
                ' less than the count.
                ProgressBar.Maximum = mds.Tables("Bookcode").Rows.Count
                For y As Integer = 0 To mds.Tables("Bookcode").Rows.Count - 1
                    mSql = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                    mSql = mSql & " Where Days Between " & SeekDate(Nday)
                    ' Unlike modes 1, 5 and 6, the upper bound here is TxtDays.DateTime itself,
                    ' not the day before, and it is passed without .Date.
                    mSql = mSql & " And " & SeekDate(TxtDays.DateTime)
                    mSql = mSql & "  "
                    mSql = mSql & " And Accstatus= '" & "N" & "' "
                    mSql = mSql & " And Bookcode = @Bookcode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        ' Each book code is bound as a parameter taken directly from its Bookcode
                        ' row, so codes are never concatenated into the SQL.
                        .Parameters.AddWithValue("@Bookcode", mds.Tables("Bookcode").Rows(y).Item("Bookcode"))
                        mySqldr = .ExecuteReader
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()

                    Dim mrecvmoney, mpaymoney As Decimal
                    mrecvmoney = 0
                    mpaymoney = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                            mrecvmoney = mySqldr.Item("Recvmoneys")
                        End If
                        If Not IsDBNull(mySqldr.Item("Paymoneys")) Then
                            mpaymoney = mySqldr.Item("Paymoneys")
                        End If
                    End If
                    mySqldr.Close()
                    ' For example, book B01 with receipts of 12,000 and payments of 4,500 gets a
                    ' row with Totalremain 7,500.
                    mAccounttotalbefright = mrecvmoney - mpaymoney

                    ' NewRow takes its columns from the table created by the placeholder query, so
                    ' every column name written here must appear in that SELECT list.
                    iRow = sMyDataset.Tables("Accdatahead").NewRow
                    iRow.Item("Bookcode") = mds.Tables("Bookcode").Rows(y).Item("Bookcode")
                    iRow.Item("Bookdes") = mds.Tables("Bookcode").Rows(y).Item("Bookdes")
                    iRow.Item("Bookname") = mds.Tables("Bookcode").Rows(y).Item("Bookname")
                    iRow.Item("Bookacc") = mds.Tables("Bookcode").Rows(y).Item("Bookacc")
                    iRow.Item("Totalrecvmoney") = mrecvmoney
                    iRow.Item("Totalpaymoney") = mpaymoney
                    iRow.Item("Totalremain") = mAccounttotalbefright
                    sMyDataset.Tables("Accdatahead").Rows.Add(iRow)

                    ProgressBar.Value = y
                Next
                ' This table is empty only when the Bookcode table has no rows.
                If mChkprintdata = "P" Then
                    If sMyDataset.Tables("Accdatahead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mReportfile = myReportPath & "\" & "Rep_accdatabytotalremain.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & ":" & TxtDays.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton7.Text
                myReport.RegData(sMyDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            ' Mode 8 reports receipts, payments and their difference for each month of the year in
            ' TxtYear, one row per month. The table is shaped from Accdatahead, with Docno aliased
            ' as Months and Totalrecvmoney aliased as Totalprofit.
            If RadioButton8.Checked = True Then
                smSql = " Select  Docno As Months , Totalrecvmoney, Totalpaymoney, Totalrecvmoney As Totalprofit "
                smSql = smSql & " From Accdatahead "
                smSql = smSql & " Where Docno ='" & "XXXXBLANKXXXX" & "' "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(smSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(smSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(smSql, myConn)
                End Select
                sMyDataset = New DataSet
                myAdapter.Fill(sMyDataset, "Accdatahead")
                ' TxtYear is converted to Integer implicitly, so a non-numeric entry throws and is
                ' reported by the Catch. Years above 2500 are treated as Buddhist Era: 2567
                ' becomes 2024, while 2024 stays as typed.
                yy = TxtYear.Text
                If yy > 2500 Then yy = yy - 543
                For mm = 1 To 12
                    mSql = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                    ' Month and year are concatenated into the SQL as plain numbers, and Month()
                    ' and Year() are evaluated by the database.
                    mSql = mSql & " Where Month(Days)= " & mm & "  "
                    mSql = mSql & " And Year(Days)= " & yy & "  "
                    mSql = mSql & " And Accstatus= '" & "N" & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    Dim mrecvmoney, mpaymoney As Decimal
                    mrecvmoney = 0
                    mpaymoney = 0
                    ' An aggregate query without GROUP BY returns one row even when nothing
                    ' matches, so each month from 1 to 12 gets a row, with zero sums for empty
                    ' months. For example, March with receipts of 8,000 and payments of 6,500
                    ' gives Months 3 and Totalprofit 1,500.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                            mrecvmoney = mySqldr.Item("Recvmoneys")
                        End If
                        If Not IsDBNull(mySqldr.Item("Paymoneys")) Then
                            mpaymoney = mySqldr.Item("Paymoneys")
                        End If
                        Dim iRow As DataRow
                        iRow = sMyDataset.Tables("Accdatahead").NewRow
                        iRow.Item("Months") = mm
                        iRow.Item("Totalrecvmoney") = mrecvmoney
                        iRow.Item("Totalpaymoney") = mpaymoney
                        iRow.Item("Totalprofit") = mrecvmoney - mpaymoney
                        sMyDataset.Tables("Accdatahead").Rows.Add(iRow)
                    End If
                    ' The reader is closed inside the loop because the next month's query runs on
                    ' the same connection.
                    mySqldr.Close()
                Next
                If mChkprintdata = "P" Then
                    If sMyDataset.Tables("Accdatahead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mReportfile = myReportPath & "\" & "Rep_accdatabyanalysisyear.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbYear.Text & ":" & TxtYear.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton8.Text
                myReport.RegData(sMyDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            ' Mode 9 reports monthly totals for one account code from TxtBegin over the year in
            ' TxtYear. The account's type decides which side is reported: type "1" uses receipts
            ' and any other type uses payments.
            If RadioButton9.Checked = True Then
                smSql = " Select  Docno As Months , Totalrecvmoney As Totalmoney "
                smSql = smSql & " From Accdatahead "
                smSql = smSql & " Where Docno ='" & "XXXXBLANKXXXX" & "' "
                Select Case myDatabasetype
                    Case 0 ' Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(smSql, myConn)
                    Case 1 ' Sql server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(smSql, myConn)
                    Case 2 ' MySql server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(smSql, myConn)
                End Select
                sMyDataset = New DataSet
                myAdapter.Fill(sMyDataset, "Accdatahead")
                Dim xx As Integer
                ' This is the same Buddhist Era conversion as in mode 8, applied to xx.
                xx = TxtYear.Text
                If xx > 2500 Then xx = xx - 543
                Dim mAcccode As String = ""
                Dim mType As String = ""
                ' The account's description and type are read first. The description goes into the
                ' condition text, and both values stay empty strings when the code is not found,
                ' which then selects the payments side.
                mSql = "Select * From Acccode Where Acccode=@Acccode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Acccode", TxtBegin.Text)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Accdes and Acctype are assigned to strings directly, so a NULL in either
                    ' column throws here and ends the report through the Catch.
                    mAcccode = mySqldr.Item("Accdes")
                    mType = mySqldr.Item("Acctype")
                End If
                mySqldr.Close()
                ' When no code is entered, the month loop is skipped and the table stays empty.
                ' Preview then ends with the not-found message, while design still opens.
                If Trim(TxtBegin.Text).Length > 0 Then
                    For y As Integer = 1 To 12
                        mSql = "Select Sum(Recvmoney) As Recvmoneys,Sum(Paymoney) As Paymoneys  From View_accdata "
                        mSql = mSql & " Where Month(Days)= " & y & "  "
                        mSql = mSql & " And Year(Days)= " & xx & "  "
                        mSql = mSql & " And Accstatus= '" & "N" & "' "
                        mSql = mSql & " And Acccode = @Acccode "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Acccode", TxtBegin.Text)
                            mySqldr = .ExecuteReader
                            .Parameters.Clear()
                        End With
                        mySqldr.Read()

                        Dim mrecvmoney, mpaymoney As Decimal
                        mrecvmoney = 0
                        mpaymoney = 0
                        If mySqldr.HasRows = True Then
                            If Not IsDBNull(mySqldr.Item("Recvmoneys")) Then
                                mrecvmoney = mySqldr.Item("Recvmoneys")
                            End If
                            If Not IsDBNull(mySqldr.Item("Paymoneys")) Then
                                mpaymoney = mySqldr.Item("Paymoneys")
                            End If
                            Dim iRow As DataRow
                            iRow = sMyDataset.Tables("Accdatahead").NewRow
                            iRow.Item("Months") = y
                            ' For example, an account with Acctype "1" and March receipts of 3,000
                            ' and payments of 0 gets the row Months 3, Totalmoney 3,000. With
                            ' Acctype "2", the same month gets 0.
                            If mType = "1" Then
                                iRow.Item("Totalmoney") = mrecvmoney
                            Else
                                iRow.Item("Totalmoney") = mpaymoney
                            End If
                            sMyDataset.Tables("Accdatahead").Rows.Add(iRow)
                        End If
                        mySqldr.Close()
                    Next
                End If
                If mChkprintdata = "P" Then
                    If sMyDataset.Tables("Accdatahead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Report File ***
                mReportfile = myReportPath & "\" & "Rep_accdatabyanalysisacccode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                myReport.Load(mReportfile)
                myReport.Compile()
                myReport("Showcondition") = LbYear.Text & ":" & TxtYear.Text & "   " & LbBeginacc.Text & "  " & TxtBegin.Text & ": " & mAcccode
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton9.Text
                myReport.RegData(sMyDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' The connection is closed here on success. An Exit Sub inside Try still runs Finally,
            ' which resets the cursor and calls Close again, and ADO.NET allows Close on a
            ' connection that is already closed.
            myConn.Close()
        Catch ex As Exception
            ' Any failure in a query, a conversion, or a template load or compile ends the whole
            ' report and is shown after mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()

        End Try


    End Sub

    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the selected mode as a modal dialog owned by this form: book
    ''' codes for modes 2 and 6, account codes for modes 3 and 9, and person codes for mode 4. The
    ''' chosen code is read from the shared myFormParameterStrA after the dialog closes.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(sender As Object, e As EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Or RadioButton6.Checked = True Then
            Dim mSeek As New Frm_seekbookcode
            mSeek.Location = New Point(129, 101)
            mSeek.ShowDialog(Me)
        End If
        If RadioButton3.Checked = True Or RadioButton9.Checked = True Then
            Dim mSeek As New Frm_seekacccode
            mSeek.Location = New Point(129, 101)
            mSeek.LbChktype.Text = ""
            mSeek.ShowDialog(Me)
        End If
        If RadioButton4.Checked = True Then
            Dim mSeek As New Frm_seekpersoncode
            mSeek.Location = New Point(129, 101)
            mSeek.ShowDialog(Me)
        End If

        ' A blank value leaves TxtBegin unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Works like the begin lookup but fills TxtEnd. Only modes 2, 3 and 4 show an end code and
    ''' have a lookup here.
    ''' </summary>
    Private Sub BtnSeekend_Click(sender As Object, e As EventArgs) Handles BtnSeekend.Click
        If RadioButton2.Checked = True Then
            Dim mSeek As New Frm_seekbookcode
            mSeek.Location = New Point(129, 101)
            mSeek.ShowDialog(Me)
        End If
        If RadioButton3.Checked = True Then
            Dim mSeek As New Frm_seekacccode
            mSeek.Location = New Point(129, 101)
            mSeek.LbChktype.Text = ""
            mSeek.ShowDialog(Me)
        End If
        If RadioButton4.Checked = True Then
            Dim mSeek As New Frm_seekpersoncode
            mSeek.Location = New Point(129, 101)
            mSeek.ShowDialog(Me)
        End If

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Each mode handler sets the visibility of every label, input and button in full rather than
    ''' toggling them, so the layout does not depend on the mode left behind. Each handler also
    ''' empties both code boxes, so a code typed for another mode is never reused as a filter.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Mode 2 shows the date range and both code inputs with the LbBegin and LbEnd labels.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = True
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        ' The begin label, box and lookup button sit on the row below the dates. Mode 9 moves them
        ' up, so every mode that shows them sets their position again.
        LbBeginacc.Location = New Point(554, 89)
        TxtBegin.Location = New Point(669, 86)
        BtnSeekbegin.Location = New Point(829, 84)

    End Sub

    ''' <summary>
    ''' Mode 3 shows the same inputs as mode 2 but with the LbBeginacc and LbEndacc labels.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = True
        LbEndacc.Visible = True
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        LbBeginacc.Location = New Point(554, 89)
        TxtBegin.Location = New Point(669, 86)
        BtnSeekbegin.Location = New Point(829, 84)
    End Sub

    ''' <summary>
    ''' Mode 4 shows the code range with the person labels.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = True
        LbEndperson.Visible = True
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = True
        TxtYear.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        LbBeginacc.Location = New Point(554, 89)
        TxtBegin.Location = New Point(669, 86)
        BtnSeekbegin.Location = New Point(829, 84)

    End Sub

    ''' <summary>
    ''' Mode 5 needs only the date range, so all code inputs and lookups are hidden.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = True
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        LbBeginacc.Location = New Point(554, 89)
        TxtBegin.Location = New Point(669, 86)
        BtnSeekbegin.Location = New Point(829, 84)
    End Sub

    ''' <summary>
    ''' Mode 7 reads a single date, so the end date and its label are hidden.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = False
        LbYear.Visible = False
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = False
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Mode 8 reads only TxtYear, so every date and code input is hidden.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged
        LbDays.Visible = False
        LbEndday.Visible = False
        LbYear.Visible = True
        LbBeginacc.Visible = False
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = True
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = True
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Mode 9 reads the year and one account code, so the date inputs are hidden.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged
        LbDays.Visible = False
        LbEndday.Visible = False
        LbYear.Visible = True
        LbBeginacc.Visible = True
        LbEndacc.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBegin.Visible = False
        LbEnd.Visible = False
        LbBeginperson.Visible = False
        LbEndperson.Visible = False
        TxtDays.Visible = False
        TxtEndday.Visible = False
        TxtBegin.Text = ""
        TxtBegin.Visible = True
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        TxtYear.Visible = True
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        ' With the date row hidden, the account inputs move up into its place. Modes 2, 3, 4 and 6
        ' move them back down.
        LbBeginacc.Location = New Point(553, 63)
        TxtBegin.Location = New Point(669, 60)
        BtnSeekbegin.Location = New Point(829, 58)

    End Sub

End Class
