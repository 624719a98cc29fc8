' Builds room-maintenance reports from the Maintainroom table, filtered by a date range plus one
' extra criterion chosen with six radio buttons. On load the form takes its texts from a per-form
' language file, reads the current user's Permission row and resets the filter panel. Each radio
' button's CheckedChanged handler shows only the inputs its report uses, and the seek buttons fill
' the begin and end boxes through modal lookup forms. PrintData turns the visible inputs into a
' query, fills a DataSet and passes it to a Stimulsoft .mrt file for preview or design.
' Connection, command, adapter and reader are shared globals, and myDatabasetype (0 OleDb, 1 SQL
' Server, 2 MySQL) picks the provider classes and the placeholder style.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Stimulsoft
Imports Stimulsoft.Report
Imports System.IO

''' <summary>
''' Works through shared globals (myDatabasetype, myConn, myCmd, myAdapter, mySqldr, myStrConn,
''' myReportPath, myFormParameterStrA); CleckPermission and PrintData each put a new connection
''' object into myConn before they open it.
''' </summary>
Public Class Frm_repmaintainroom

    '---Permission
    Private mCanopen As String = "Y"
    ''' <summary>
    ''' Permission flags default to Y, so if CleckPermission finds no Permission row for this user
    ''' and form, open, print and design all stay allowed; every check compares only against N, so
    ''' any other stored value also counts as allowed.
    ''' </summary>
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    Private mFormtext As String = ""

    '---Variable Store 
    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False

    '---Message
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Default message texts; SetLanguage replaces them from MSG lines keyed WAN1, WAN2, DUP, NFD
    ''' or ERR. mErrorMsg is used as a prefix, with the exception message appended.
    ''' </summary>
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' SetLanguage must run before ClearText: it clears the three combo boxes before it handles CMB
    ''' lines, and ClearText then sets SelectedIndex 0 on each combo, which throws
    ''' ArgumentOutOfRangeException if a list is empty. CleckPermission may call Me.Close, but
    ''' control still returns here and ClearText still runs.
    ''' </summary>
    Private Sub Frm_repmaintainroom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns in the application folder, one comma-separated entry per
    ''' line, and routes each line by its trimmed first field to a ShowLang helper or, for MSG, into
    ''' the message fields. If the file does not exist, the method returns before anything is
    ''' cleared, so the designer texts and combo items stay as they are.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mSr As StreamReader
        Dim mFilePath As String
        Dim mStrline As String
        Dim mFind As String
        Dim mFindline() As String

        mFilePath = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mFilePath) = False Then
            Exit Sub
        End If
        mSr = System.IO.File.OpenText(mFilePath)
        Try
            mStrline = mSr.ReadLine()
            ' Clear 
            ComboStatus.Items.Clear()
            ComboStatusall.Items.Clear()
            ComboRefbill.Items.Clear()
            Do Until mStrline Is Nothing
                mFindline = Split(mStrline, ",")
                mFind = Trim(mFindline(0))
                If mFind = "LAB" Or mFind = "BTN" Or mFind = "CHB" Or mFind = "TOT" Or mFind = "GRB" Or mFind = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mFindline)
                End If
                If mFind = "RBT" Then
                    ShowLangRadio(Me, TabControl, mFindline)
                End If
                If mFind = "CMB" Then
                    ShowLangCombo(Me, TabControl, mFindline)
                End If
                If mFind = "FRM" Then
                    ShowLangForm(Me, mFindline)
                End If
                If mFind = "TST" Or mFind = "TSP" Then
                    ShowLangToolStrip(Me, mFindline)
                End If
                If mFind = "MSG" Then
                    ' MSG lines must have at least two fields, because the second one is the key;
                    ' ShowLangMSG gets both the key and the whole split line. Keys other than the
                    ' five tested here are ignored.
                    If mFindline(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mFindline(1), mFindline)
                    End If
                    If mFindline(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(mFindline(1), mFindline)
                    End If
                    If mFindline(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mFindline(1), mFindline)
                    End If
                    If mFindline(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mFindline(1), mFindline)
                    End If
                    If mFindline(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mFindline(1), mFindline)
                    End If
                End If
                mStrline = mSr.ReadLine()
                ' Reading stops at the first blank or whitespace-only line, and also at end of
                ' file, because VB's Trim turns Nothing into an empty string with length 0.
                If Trim(mStrline).Length = 0 Then
                    Exit Do
                End If
            Loop
            mSr.Close()
        Finally
            ' The Finally block releases the file even if a ShowLang helper throws; the exception
            ' is not caught here and goes on to Load.
            If mSr IsNot Nothing Then
                mSr.Dispose()
            End If
        End Try
    End Sub

    Private Function SqlParam(ByVal mParams As List(Of String), ByVal mValue As String) As String
        mParams.Add(mValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (mParams.Count - 1).ToString
    End Function

    Private Sub AddSqlParams(ByVal mCommand As Object, ByVal mParams As List(Of String))
        Dim mDbCommand As IDbCommand = CType(mCommand, IDbCommand)
        For i As Integer = 0 To mParams.Count - 1
            Dim mParam As IDbDataParameter = mDbCommand.CreateParameter()
            mParam.ParameterName = "@p" & i.ToString
            mParam.Value = mParams(i)
            mDbCommand.Parameters.Add(mParam)
        Next
    End Sub

    ''' <summary>
    ''' Creates a new provider-specific connection and command, looks up this user's row for this
    ''' form in Permission and applies its upper-cased Canopen, Canprint and Candesign values to the
    ''' fields and toolbar buttons. The user code is bound as a parameter, while the form name goes
    ''' into the text as a quoted literal. A database error is shown with the mErrorMsg prefix; if
    ''' it happens before the row is read, the default Y flags stay.
    ''' </summary>
    Private Sub CleckPermission()
        ' A database type other than 0, 1 or 2 leaves myConn and myCmd as they already were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mFormName, mSql As String
        Dim mParams As New List(Of String)
        mSql = ""
        mFormName = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Permission Where Usercode=" & SqlParam(mParams, myUserCode) & " "
            mSql = mSql & "And Formname='" & mFormName & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                AddSqlParams(myCmd, mParams)
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is tested, so only the first matching row is used and
            ' any further matches are ignored; with no row, the flags keep their defaults.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then Me.Close()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the panel to the date-range report: both date pickers set to today, the begin and end
    ''' boxes emptied and hidden, each combo back to its first item and hidden, and RadioButton1
    ''' checked. Setting Checked raises RadioButton1_CheckedChanged only when the state actually
    ''' changes, so the layout is also set directly here.
    ''' </summary>
    Private Sub ClearText()
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = False
        LbEndroom.Visible = False
        LbBeginarcard.Visible = False
        LbEndarcard.Visible = False
        LbBegintechcode.Visible = False
        LbEndtechcode.Visible = False
        LbStatus.Visible = False
        LbRefbilltype.Visible = False
        TxtDays.Visible = True
        TxtDays.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtEndday.DateTime = Date.Now
        TxtBegin.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Visible = False
        TxtEnd.Text = ""
        ComboStatus.Visible = False
        ComboStatus.SelectedIndex = 0
        ComboRefbill.Visible = False
        ComboRefbill.SelectedIndex = 0
        ComboStatusall.Visible = False
        ComboStatusall.SelectedIndex = 0
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward with a simulated Tab, and Up moves back with Shift+Tab;
    ''' each returns at once, so no other key test runs for them. F5 and F6 call PrintData directly,
    ''' even when the toolbar buttons are disabled, which is why PrintData checks permissions again.
    ''' </summary>
    Private Sub Frm_repmaintainroom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Comparison binds tighter than And, so this tests Control pressed together with key L.
        ' The language editor opens only when myVersion is not SS, and it gets this form's name
        ' through the shared myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                Frm.Location = New System.Drawing.Point(129, 101)
                Frm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_repmaintainroom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled so it is not processed further, since KeyDown has
        ' already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Builds the report for the checked radio button: mode P previews with Show, and any other
    ''' mode opens the Stimulsoft designer. Each block follows the same pattern: select from
    ''' Maintainroom within the inclusive range of the two date pickers, ordered by Days, Docno,
    ''' Roomcode, Arcarddoc, fill a DataSet table named Maintainroom, then load, compile and fill
    ''' the variables of a .mrt file under myReportPath.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mRepoAdapter As DataSet
        Dim mReport As StiReport
        Dim myPath As String
        Dim mParams As New List(Of String)
        ' Permissions are checked here again because the F5 and F6 shortcuts reach this method
        ' without going through the toolbar buttons.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        ' Only the connection is recreated here; each block builds its own adapter and command.
        ' Dates go into the text through SeekDate, and only the extra criteria are bound through
        ' mParams.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        mReport = New StiReport
        myPath = ""
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '---------1-----------
            If RadioButton1.Checked = True Then
                ' Date range only: no values are recorded, so this block never calls AddSqlParams.
                myPath = "Select * From Maintainroom "
                myPath = myPath & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                myPath = myPath & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myPath, myConn)
                End Select
                mRepoAdapter = New DataSet
                myAdapter.Fill(mRepoAdapter, "Maintainroom")
                ' An empty result stops only a preview; design mode still opens the designer with
                ' the empty table. Exit Sub inside the Try block still runs Finally, which
                ' restores the cursor and closes the connection.
                If mChkprintdata = "P" Then
                    If mRepoAdapter.Tables("Maintainroom").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath = myReportPath & "\Rep_maintainroombyday.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)
                ' Variables are set after Compile through the report's indexer. Showcondition
                ' joins the label and value text of each input this report uses, so the printout
                ' states its own filter.
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton1.Text
                ' Registers the DataSet, whose table was filled under the name Maintainroom, as
                ' the report's data.
                mReport.RegData(mRepoAdapter)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '---------1-----------

            '---------2-----------
            If RadioButton2.Checked = True Then
                ' The list is cleared so that this statement's @p indexes start again at 0.
                mParams.Clear()
                myPath = "Select * From Maintainroom "
                myPath = myPath & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                ' Both boxes filled gives an inclusive Roomcode range; only one filled gives an
                ' exact match on that value; both empty adds no room filter. Emptiness is judged
                ' on trimmed text, but the text is bound as typed. Example: begin empty and end
                ' 101 adds And Roomcode = @p0, with @p0 bound to 101.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myPath = myPath & " And Roomcode Between " & SqlParam(mParams, TxtBegin.Text) & " AND " & SqlParam(mParams, TxtEnd.Text) & " "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        myPath = myPath & " And Roomcode = " & SqlParam(mParams, TxtEnd.Text) & " "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            myPath = myPath & " And Roomcode = " & SqlParam(mParams, TxtBegin.Text) & " "
                        End If
                    End If
                End If
                myPath = myPath & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myPath, myConn)
                End Select
                ' Called once SelectCommand exists, so the bound values line up with the
                ' placeholders just generated.
                AddSqlParams(myAdapter.SelectCommand, mParams)
                mRepoAdapter = New DataSet
                myAdapter.Fill(mRepoAdapter, "Maintainroom")
                If mChkprintdata = "P" Then
                    If mRepoAdapter.Tables("Maintainroom").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath = myReportPath & "\Rep_maintainroombyroom.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                       & LbBeginroom.Text & "  " & TxtBegin.Text & "  " & LbEndroom.Text & "  " & TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton2.Text
                mReport.RegData(mRepoAdapter)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '---------2-----------

            '---------3-----------
            If RadioButton3.Checked = True Then
                mParams.Clear()
                myPath = "Select * From Maintainroom "
                myPath = myPath & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                ' Same begin and end rules as the room report, applied to Arcarddoc.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myPath = myPath & " And Arcarddoc Between " & SqlParam(mParams, TxtBegin.Text) & " AND " & SqlParam(mParams, TxtEnd.Text) & " "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        myPath = myPath & " And Arcarddoc = " & SqlParam(mParams, TxtEnd.Text) & " "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            myPath = myPath & " And Arcarddoc = " & SqlParam(mParams, TxtBegin.Text) & " "
                        End If
                    End If
                End If
                myPath = myPath & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myPath, myConn)
                End Select
                AddSqlParams(myAdapter.SelectCommand, mParams)
                mRepoAdapter = New DataSet
                myAdapter.Fill(mRepoAdapter, "Maintainroom")
                If mChkprintdata = "P" Then
                    If mRepoAdapter.Tables("Maintainroom").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath = myReportPath & "\Rep_maintainroombyarcarddoc.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                       & LbBeginarcard.Text & "  " & TxtBegin.Text & "  " & LbEndarcard.Text & "  " & TxtEnd.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton3.Text
                mReport.RegData(mRepoAdapter)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '---------3-----------


            '---------4-----------
            If RadioButton4.Checked = True Then
                mParams.Clear()
                myPath = "Select * From Maintainroom "
                myPath = myPath & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                ' Only the first character of the ComboStatus text is used as the Maintainstatus
                ' value, so each item must begin with its status code; this filter is always
                ' applied.
                myPath = myPath & " And Maintainstatus = " & SqlParam(mParams, Mid(ComboStatus.Text, 1, 1)) & " "
                myPath = myPath & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myPath, myConn)
                End Select
                AddSqlParams(myAdapter.SelectCommand, mParams)
                mRepoAdapter = New DataSet
                myAdapter.Fill(mRepoAdapter, "Maintainroom")
                If mChkprintdata = "P" Then
                    If mRepoAdapter.Tables("Maintainroom").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath = myReportPath & "\Rep_maintainroombystatus.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                       & LbStatus.Text & "  " & ComboStatus.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton4.Text
                mReport.RegData(mRepoAdapter)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '---------4-----------

            '---------5-----------
            If RadioButton5.Checked = True Then
                mParams.Clear()
                myPath = "Select * From Maintainroom "
                myPath = myPath & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' Same begin and end rules, applied to Techcode.
                    myPath = myPath & " And Techcode Between " & SqlParam(mParams, TxtBegin.Text) & " AND " & SqlParam(mParams, TxtEnd.Text) & " "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        myPath = myPath & " And Techcode = " & SqlParam(mParams, TxtEnd.Text) & " "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            myPath = myPath & " And Techcode = " & SqlParam(mParams, TxtBegin.Text) & " "
                        End If
                    End If
                End If
                ' Index 0 of ComboStatusall adds no status filter; any later item adds its first
                ' character. Example: with both codes filled and a later item chosen, mParams
                ' holds begin, end and that character as @p0, @p1 and @p2, and under OleDb the
                ' three ? markers bind in that same order.
                If ComboStatusall.SelectedIndex > 0 Then
                    myPath = myPath & " And Maintainstatus = " & SqlParam(mParams, Mid(ComboStatusall.Text, 1, 1)) & " "
                End If
                myPath = myPath & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myPath, myConn)
                End Select
                AddSqlParams(myAdapter.SelectCommand, mParams)
                mRepoAdapter = New DataSet
                myAdapter.Fill(mRepoAdapter, "Maintainroom")
                If mChkprintdata = "P" Then
                    If mRepoAdapter.Tables("Maintainroom").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath = myReportPath & "\Rep_maintainroombytechcode.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                       & LbBegintechcode.Text & "  " & TxtBegin.Text & "  " & LbEndtechcode.Text & "  " & TxtEnd.Text & "  " & LbStatus.Text & "  " & ComboStatusall.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton5.Text
                mReport.RegData(mRepoAdapter)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '---------5-----------

            '---------6-----------
            If RadioButton6.Checked = True Then
                mParams.Clear()
                myPath = "Select * From Maintainroom "
                myPath = myPath & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                ' Refbilltype is always filtered by the first character of the ComboRefbill text.
                myPath = myPath & " And Refbilltype = " & SqlParam(mParams, Mid(ComboRefbill.Text, 1, 1)) & " "
                myPath = myPath & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myPath, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myPath, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myPath, myConn)
                End Select
                AddSqlParams(myAdapter.SelectCommand, mParams)
                mRepoAdapter = New DataSet
                myAdapter.Fill(mRepoAdapter, "Maintainroom")
                If mChkprintdata = "P" Then
                    If mRepoAdapter.Tables("Maintainroom").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myPath = myReportPath & "\Rep_maintainroombyrefbilltype.mrt"
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(myPath)
                mReport.Compile()
                mReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                       & LbRefbilltype.Text & "  " & ComboRefbill.Text
                mReport("Companyname") = myCompanyName
                mReport("Companytel") = myCompanyTel
                mReport("Printname") = myUserName
                mReport("Showtitle") = RadioButton6.Text
                mReport.RegData(mRepoAdapter)
                If mChkprintdata = "P" Then
                    mReport.Show()
                Else
                    mReport.Design()
                End If
            End If
            '---------6-----------
            myConn.Close()
        Catch ex As Exception
            ' Any failure in a block (connection, query, report file load or compile) ends up here
            ' with the mErrorMsg prefix; blocks after the failing one do not run.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after success, after an error and after each early Exit Sub, so the wait cursor
            ' is always replaced.
            Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clearing myFormParameterStrA first means TxtBegin changes only if the lookup form leaves a
    ''' non-blank value in it. Frm_seekroomcode serves RadioButton2, Frm_seekarcard serves
    ''' RadioButton3 and Frm_seekpersoncode serves RadioButton5; with any other radio button
    ''' checked, no form opens and nothing changes.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        myFormParameterStrA = ""
        If RadioButton2.Checked = True Then
            Dim Frm As New Frm_seekroomcode
            Frm.Location = New System.Drawing.Point(129, 101)
            Frm.ShowDialog(Me)
        End If
        If RadioButton3.Checked = True Then
            Dim Frm As New Frm_seekarcard
            Frm.Location = New System.Drawing.Point(129, 101)
            Frm.ShowDialog(Me)
        End If
        If RadioButton5.Checked = True Then
            Dim Frm As New Frm_seekpersoncode
            Frm.Location = New System.Drawing.Point(129, 101)
            Frm.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same flow as BtnSeekBegin_Click, writing the chosen value into TxtEnd.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        myFormParameterStrA = ""
        If RadioButton2.Checked = True Then
            Dim Frm As New Frm_seekroomcode
            Frm.Location = New System.Drawing.Point(129, 101)
            Frm.ShowDialog(Me)
        End If
        If RadioButton3.Checked = True Then
            Dim Frm As New Frm_seekarcard
            Frm.Location = New System.Drawing.Point(129, 101)
            Frm.ShowDialog(Me)
        End If
        If RadioButton5.Checked = True Then
            Dim Frm As New Frm_seekpersoncode
            Frm.Location = New System.Drawing.Point(129, 101)
            Frm.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Each CheckedChanged handler runs when its button becomes checked or unchecked. Each one also
    ''' empties TxtBegin and TxtEnd, because the room, Arcarddoc and Techcode reports share these
    ''' two boxes, and a leftover value from one would otherwise filter another.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = False
        LbEndroom.Visible = False
        LbBeginarcard.Visible = False
        LbEndarcard.Visible = False
        LbBegintechcode.Visible = False
        LbEndtechcode.Visible = False
        LbStatus.Visible = False
        LbRefbilltype.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboStatus.Visible = False
        ComboRefbill.Visible = False
        ComboStatusall.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        ProgressBar.Visible = False
    End Sub
    ''' <summary>
    ''' Room layout: the begin and end boxes and both seek buttons are shown with the room labels.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = True
        LbEndroom.Visible = True
        LbBeginarcard.Visible = False
        LbEndarcard.Visible = False
        LbBegintechcode.Visible = False
        LbEndtechcode.Visible = False
        LbStatus.Visible = False
        LbRefbilltype.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""
        ComboStatus.Visible = False
        ComboRefbill.Visible = False
        ComboStatusall.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        ProgressBar.Visible = False
    End Sub
    ''' <summary>
    ''' Arcarddoc layout: same inputs as the room layout, with the Arcarddoc labels in place of the
    ''' room labels.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = False
        LbEndroom.Visible = False
        LbBeginarcard.Visible = True
        LbEndarcard.Visible = True
        LbBegintechcode.Visible = False
        LbEndtechcode.Visible = False
        LbStatus.Visible = False
        LbRefbilltype.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""
        ComboStatus.Visible = False
        ComboRefbill.Visible = False
        ComboStatusall.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        ProgressBar.Visible = False
    End Sub
    ''' <summary>
    ''' Status layout: ComboStatus goes back to its first item, and LbStatus moves next to it.
    ''' RadioButton5 moves the same label to another position for ComboStatusall, so each handler
    ''' must set the position it needs.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = False
        LbEndroom.Visible = False
        LbBeginarcard.Visible = False
        LbEndarcard.Visible = False
        LbBegintechcode.Visible = False
        LbEndtechcode.Visible = False
        LbStatus.Visible = True
        LbStatus.Location = New System.Drawing.Point(553, 87)
        LbRefbilltype.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboStatus.Visible = True
        ComboStatus.SelectedIndex = 0
        ComboRefbill.Visible = False
        ComboStatusall.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        ProgressBar.Visible = False
    End Sub
    ''' <summary>
    ''' Techcode layout: the begin and end boxes are shown together with ComboStatusall, reset to
    ''' item 0, which PrintData treats as no status filter.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = False
        LbEndroom.Visible = False
        LbBeginarcard.Visible = False
        LbEndarcard.Visible = False
        LbBegintechcode.Visible = True
        LbEndtechcode.Visible = True
        LbStatus.Visible = True
        LbStatus.Location = New System.Drawing.Point(553, 138)
        LbRefbilltype.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""
        ComboStatus.Visible = False
        ComboRefbill.Visible = False
        ComboStatusall.Visible = True
        ComboStatusall.SelectedIndex = 0
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        ProgressBar.Visible = False
    End Sub
    ''' <summary>
    ''' Refbilltype layout: ComboRefbill goes back to its first item, whose first character
    ''' PrintData uses as the filter unless the user changes it.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginroom.Visible = False
        LbEndroom.Visible = False
        LbBeginarcard.Visible = False
        LbEndarcard.Visible = False
        LbBegintechcode.Visible = False
        LbEndtechcode.Visible = False
        LbStatus.Visible = False
        LbRefbilltype.Visible = True
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboStatus.Visible = False
        ComboRefbill.Visible = True
        ComboRefbill.SelectedIndex = 0
        ComboStatusall.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        ProgressBar.Visible = False
    End Sub
End Class
