' Produces receive-payment reports from the Reservemoney, Insuremoney and Depositmoney tables.
' Each table can be filtered by date range alone, by date range plus room code, or by date range
' plus user code, which gives nine radio choices. On load the form applies language texts and
' reads the Permission row that gates opening, printing and designing. PrintData builds
' provider-specific SQL through ParamMark and binds code values with AddCodeParameters. It fills a
' DataSet and passes it to a compiled report template, either to preview or to open in the
' designer. The radio handlers and seek buttons shape and fill the code range.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Public Class Frm_repreceivepayment
    ''' <summary>
    ''' Permission flags hold "Y" or "N", upper-cased from the Permission table. All three start at
    ''' "Y", so a user with no matching Permission row may open, print and design.
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"
    ''' <summary>
    ''' The form title is captured after SetLanguage has run, so it holds the translated text rather
    ''' than the designer text.
    ''' </summary>
    Private mFormtext As String = ""

    Private mChkrundoc As String = "N"
    Private mChkLoop As Boolean = False

    ''' <summary>
    ''' This prefix is shown before the exception message in every error box. It and the message
    ''' texts below are defaults that SetLanguage replaces when the language file has MSG lines
    ''' keyed ERR, WAN1, WAN2, NFD or DUP.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Private mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Private mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order of steps matters. CreateLanguageFileNoGrid runs before SetLanguage reads the file.
    ''' The title is saved only after translation. CleckPermission runs before ClearText, so a user
    ''' without open rights has the form closed while it is still loading.
    ''' </summary>
    Private Sub Frm_repreceivepayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text

        CleckPermission()
        ClearText()
    End Sub

    ''' <summary>
    ''' Reads StartupPath\Language\&lt;form name&gt;.ns one line at a time. Each line is split on
    ''' commas, and its trimmed first field picks the helper that applies the rest of the line:
    ''' control texts, radio texts, combo items, the form title, tool-strip items, or one of the
    ''' message fields. If the file does not exist, the designer texts and default messages stay as
    ''' they are.
    ''' </summary>
    Private Sub SetLanguage()
        '----------------------------------------------------------------------------------------------------
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFile) Then Exit Sub
        Using mReader As System.IO.StreamReader = System.IO.File.OpenText(mFile)
            Dim mTextLine As String
            Dim mWordSplit() As String
            Dim mKeyWord As String
            '----------------------------------------------------------------------------------------------------
            'Set Language To Control
            mTextLine = mReader.ReadLine
            While Not mTextLine Is Nothing
                mWordSplit = Split(mTextLine, ",")
                mKeyWord = Trim(mWordSplit(0))
                '----------------------------------------------------------------------------------------------------
                If mKeyWord = "LAB" Or mKeyWord = "BTN" Or mKeyWord = "CHB" Or mKeyWord = "TOT" Or mKeyWord = "GRB" Or mKeyWord = "TAB" Then ShowLangText(Me, TabControl, ToolTip, mWordSplit)
                If mKeyWord = "RBT" Then ShowLangRadio(Me, TabControl, mWordSplit)
                If mKeyWord = "CMB" Then ShowLangCombo(Me, TabControl, mWordSplit)
                If mKeyWord = "FRM" Then ShowLangForm(Me, mWordSplit)
                If mKeyWord = "TST" Or mKeyWord = "TSP" Then ShowLangToolStrip(Me, mWordSplit)
                '----------------------------------------------------------------------------------------------------
                'Set Language To Variable
                If mKeyWord = "MSG" Then
                    ' For example, a line starting MSG,NFD gives mWordSplit(0) = "MSG" and
                    ' mWordSplit(1) = "NFD". mNotFoundMsg then takes whatever ShowLangMSG returns
                    ' for that line. The key is compared untrimmed, so a space after the comma
                    ' stops the match.
                    If mWordSplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mWordSplit(1), mWordSplit)
                End If
                '----------------------------------------------------------------------------------------------------
                mTextLine = mReader.ReadLine
                ' The loop stops at the first blank line as well as at end of file, because Trim
                ' of Nothing returns an empty string. Any lines after a blank line are never
                ' applied.
                If Trim(mTextLine).Length = 0 Then Exit While
            End While
            mReader.Close()
        End Using
        '----------------------------------------------------------------------------------------------------
    End Sub

    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Adds one parameter for each code box that is not blank after trimming, always Begin before
    ''' End. This mirrors the WHERE clauses PrintData builds, so for OleDb the positional order
    ''' lines up. For example, Begin "A101" with End blank gives "Roomcode = ?" and one parameter
    ''' holding "A101". The untrimmed text is what gets bound. The command is typed Object and
    ''' late-bound, so a command from any of the three providers works.
    ''' </summary>
    Private Sub AddCodeParameters(ByVal mCmd As Object)
        If Trim(TxtBegin.Text).Length > 0 Then mCmd.Parameters.AddWithValue("@Begin", TxtBegin.Text)
        If Trim(TxtEnd.Text).Length > 0 Then mCmd.Parameters.AddWithValue("@End", TxtEnd.Text)
    End Sub

    ''' <summary>
    ''' Creates a fresh connection and command for the configured provider in the shared myConn and
    ''' myCmd. It then queries the Permission row for the current user and this form's Name and
    ''' applies the three flags. Any exception is reported and leaves unread flags at their current
    ''' values.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim mSql As String = ""
        Dim mUseform As String = Me.Name
        Try
            With myConn
                ' ADO.NET rejects changing ConnectionString on an open connection, so the
                ' connection is closed first if it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------------------------------------------
            mSql = "Select * From Permission Where Usercode=" & ParamMark("Usercode") & " "
            mSql = mSql & "And Formname=" & ParamMark("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' Parameters are added in the same order as their marks appear, Usercode then
                ' Formname, which OleDb needs because it binds by position. Concatenating with ""
                ' turns a Nothing user code into an empty string.
                .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                .Parameters.AddWithValue("@Formname", mUseform)
                mySqldr = .ExecuteReader
            End With
            '--------------------------------------------------------
            '--------------------------------------------------------
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Disabling the tool-strip buttons covers only the mouse path. PrintData checks
                ' the same flags, so F5 and F6 are blocked too.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' This runs during Load, so a user whose Canopen is "N" never gets a usable form.
                ' The connection is closed here and again after the If block; closing an already
                ' closed connection does nothing.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            '-------------------------------------------------------- 
            '--------------------------------------------------------
            myConn.Close()
        Catch ex As Exception
            ' Failures such as a wrong connection string or a missing column show the prefix with
            ' the exception text. Any flag not yet assigned when the failure happens keeps its
            ' previous value.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
        '--------------------------------------------------------
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form to the date-only layout of RadioButton1. Both dates are set to today, the
    ''' code boxes are hidden and emptied, the seek buttons are hidden, and the progress bar is
    ''' hidden at zero. Checking RadioButton1 fires its handler only when its state changes, so
    ''' setting the layout here directly keeps the reset complete even when RadioButton1 was already
    ''' checked.
    ''' </summary>
    Private Sub ClearText()
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtDays.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtEndday.DateTime = Date.Now
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Enter and Down move focus forward with a simulated Tab, and Up sends
    ''' Shift+Tab. F4 clears, F5 previews, F6 opens the designer, F9 closes, and F12 passes the
    ''' title through SwitchMode.
    ''' </summary>
    Private Sub Frm_repreceivepayment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim ofrm As New Frm_language
                ofrm.Location = New Point(129, 101)
                ofrm.ShowDialog()
            End If
        End If

    End Sub

    Private Sub Frm_repreceivepayment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so it is not processed again after KeyDown has
        ' already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then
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
    ''' An mChkprintdata of "P" previews the report with Show. Any other value, "D" from both
    ''' callers, opens it in the report designer. Each of the nine radio buttons has its own block
    ''' that picks the table, the optional code filter and the .mrt template. Only blocks whose
    ''' button is checked run, and they share one StiReport and one connection.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        '------------------------------------------------------------------------------
        Dim mReportName As String = ""
        Dim myDs As DataSet
        Dim mSql As String = ""
        '------------------------------------------------------------------------------
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        '------------------------------------------------------------------------------
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim report As New StiReport()
        '--------------------------------------------
        'Select Data
        '--------------------------------------------
        mSql = ""
        Try
            ' Finally restores the default cursor, so every early Exit Sub below also puts it
            ' back.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton1.Checked = True Then
                ' Reservemoney by day selects every row whose Days falls in the date range,
                ' ordered by day, document, room and card document. The dates are written into the
                ' SQL text through SeekDate rather than bound, so this block adds no parameters
                ' and does not call AddCodeParameters.
                mSql = "Select * From Reservemoney "
                ' Only the date part of each picker is used. BETWEEN is inclusive at both ends, so
                ' choosing the same start and end date selects that one day. If the start is later
                ' than the end, nothing matches.
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Reservemoney")
                ' The empty-data check applies only to previewing. In design mode the template
                ' opens even when the table has no rows.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Reservemoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' The connection is closed here before Exit Sub, and Finally closes it
                        ' again. A second close has no effect.
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneyreservebyday.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                ' The template path comes from the shared myReportPath. A missing or invalid file
                ' throws, and the Catch below shows the error text.
                report.Load(mReportName)
                ' Report variables are assigned through the indexer only after Compile. The
                ' DataSet is registered with its table named "Reservemoney", the same name passed
                ' to Fill.
                report.Compile()
                ' Showcondition is built from the on-screen labels and date texts, so the printed
                ' heading follows the current language and date display.
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton1.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton2.Checked = True Then
                ' Reservemoney by room code uses the same date filter plus an optional Roomcode
                ' condition taken from the two code boxes.
                mSql = "Select * From Reservemoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Both boxes filled, for example "A101" and "A110", gives Roomcode BETWEEN the
                ' two. Only End filled gives Roomcode equal to End, and only Begin filled gives
                ' equality to Begin. Both blank adds no code condition. These tests use the same
                ' trimmed-length rule as AddCodeParameters, so the number of marks and the number
                ' of bound parameters are always equal.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Roomcode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Roomcode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Roomcode = " & ParamMark("Begin") & " "
                End If
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                ' This call must come after SelectCommand is created, since the parameters go onto
                ' that command. For OleDb, adding Begin before End matches the order of the two
                ' BETWEEN marks.
                AddCodeParameters(myAdapter.SelectCommand)
                myDs = New DataSet
                myAdapter.Fill(myDs, "Reservemoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Reservemoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneyreservebyroomcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton2.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton3.Checked = True Then
                ' Reservemoney by user code applies the same three-way range rules as the
                ' room-code block, but to Usercode. The values usually come from the person-code
                ' lookup.
                mSql = "Select * From Reservemoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Usercode = " & ParamMark("Begin") & " "
                End If
                ' All nine queries use the same sort order, whatever column the filter is on.
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                AddCodeParameters(myAdapter.SelectCommand)
                myDs = New DataSet
                myAdapter.Fill(myDs, "Reservemoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Reservemoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneyreservebypersoncode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton3.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton4.Checked = True Then
                ' Insuremoney by day matches the first block: date range only, with no code
                ' parameters.
                mSql = "Select * From Insuremoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                ' The row-count check below reads the table by this same name, "Insuremoney", so
                ' the two names must be changed together.
                myAdapter.Fill(myDs, "Insuremoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Insuremoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneyinsurebyday.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton4.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton5.Checked = True Then
                ' Insuremoney by room code follows the same clause rules as the Reservemoney
                ' room-code block.
                mSql = "Select * From Insuremoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Roomcode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Roomcode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Roomcode = " & ParamMark("Begin") & " "
                End If
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                ' With both boxes blank, the SQL has no marks and this adds nothing, so the query
                ' runs on dates alone.
                AddCodeParameters(myAdapter.SelectCommand)
                myDs = New DataSet
                myAdapter.Fill(myDs, "Insuremoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Insuremoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneyinsurebyroomcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton5.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton6.Checked = True Then
                ' Insuremoney by user code follows the same clause rules as the Reservemoney
                ' user-code block.
                mSql = "Select * From Insuremoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Usercode = " & ParamMark("Begin") & " "
                End If
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                AddCodeParameters(myAdapter.SelectCommand)
                myDs = New DataSet
                myAdapter.Fill(myDs, "Insuremoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Insuremoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneyinsurebypersoncode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton6.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton7.Checked = True Then
                ' Depositmoney by day uses the date range only. The code boxes are hidden for this
                ' choice, and their text was cleared when it was selected.
                mSql = "Select * From Depositmoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Depositmoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Depositmoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneydepositbyday.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton7.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton8.Checked = True Then
                ' Depositmoney by room code follows the same clause rules as the other room-code
                ' blocks.
                mSql = "Select * From Depositmoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Roomcode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Roomcode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Roomcode = " & ParamMark("Begin") & " "
                End If
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                AddCodeParameters(myAdapter.SelectCommand)
                myDs = New DataSet
                myAdapter.Fill(myDs, "Depositmoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Depositmoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneydepositbyroomcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton8.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '----------------------------------------------------------------------------
            'Select Report 
            If RadioButton9.Checked = True Then
                ' Depositmoney by user code follows the same clause rules as the other user-code
                ' blocks.
                mSql = "Select * From Depositmoney "
                mSql = mSql & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSql = mSql & " And Usercode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mSql = mSql & " And Usercode = " & ParamMark("Begin") & " "
                End If
                mSql = mSql & " Order By Days,Docno,Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                AddCodeParameters(myAdapter.SelectCommand)
                myDs = New DataSet
                myAdapter.Fill(myDs, "Depositmoney")
                If mChkprintdata = "P" Then
                    If myDs.Tables("Depositmoney").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------------------------------------------------
                mReportName = myReportPath & "\Rep_receivepaymoneydepositbypersoncode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(mReportName)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton9.Text
                report.RegData(myDs)
                If mChkprintdata = "P" Then report.Show() Else report.Design()
            End If
            '--------------------------------------------------------
            '--------------------------------------------------------
            myConn.Close()
            '--------------------------------------------------------
        Catch ex As Exception
            ' Failures from opening the connection, running the query, or loading, compiling or
            ' showing the template all end up here with the error prefix.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
        '----------------------------------------------------------------------------
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the room-code lookup for the room-code reports (buttons 2, 5 and 8) or the person-code
    ''' lookup for the user-code reports (buttons 3, 6 and 9), modal to this form. With any other
    ''' button checked, no dialog opens.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Then
            Dim ofrm As New Frm_seekroomcode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton3.Checked = True Then
            Dim ofrm As New Frm_seekpersoncode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton5.Checked = True Then
            Dim ofrm As New Frm_seekroomcode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton6.Checked = True Then
            Dim ofrm As New Frm_seekpersoncode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton8.Checked = True Then
            Dim ofrm As New Frm_seekroomcode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton9.Checked = True Then
            Dim ofrm As New Frm_seekpersoncode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        End If
        ' Runs after the dialog closes. The value the lookup left in the shared
        ' myFormParameterStrA goes into TxtBegin, and a blank value leaves the box unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then TxtBegin.Text = myFormParameterStrA

    End Sub

    ''' <summary>
    ''' Works like BtnSeekbegin_Click but writes the lookup's value into TxtEnd.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton2.Checked = True Then
            Dim ofrm As New Frm_seekroomcode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton3.Checked = True Then
            Dim ofrm As New Frm_seekpersoncode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton5.Checked = True Then
            Dim ofrm As New Frm_seekroomcode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton6.Checked = True Then
            Dim ofrm As New Frm_seekpersoncode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton8.Checked = True Then
            Dim ofrm As New Frm_seekroomcode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        ElseIf RadioButton9.Checked = True Then
            Dim ofrm As New Frm_seekpersoncode
            ofrm.Location = New Point(129, 101)
            ofrm.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then TxtEnd.Text = myFormParameterStrA

    End Sub

    ''' <summary>
    ''' Sets the date-only layout. The handler does not test Checked, so it runs both when this
    ''' button gains the check and when it loses it.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0


    End Sub

    ''' <summary>
    ''' Sets the room-code layout, showing the room labels, both code boxes and both seek buttons.
    ''' The boxes are emptied on every switch, so a code typed for one report type is not reused as
    ''' a filter for another.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Sets the person-code layout: the same as the room-code layout, but with the person-code
    ''' labels shown.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = True
        LbEndpersoncode.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Sets the same date-only layout as RadioButton1, for the Insuremoney by-day report.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Sets the same room-code layout as RadioButton2, for Insuremoney.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Sets the same person-code layout as RadioButton3, for Insuremoney.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = True
        LbEndpersoncode.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Sets the same date-only layout as RadioButton1, for Depositmoney.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Sets the same room-code layout as RadioButton2, for Depositmoney.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Sets the same person-code layout as RadioButton3, for Depositmoney.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBeginpersoncode.Visible = True
        LbEndpersoncode.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub
End Class
