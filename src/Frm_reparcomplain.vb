' Prints or designs Stimulsoft reports over the Arcomplain table, filtered by a day range plus one
' extra condition picked with six radio buttons. On load the form applies its language file, reads
' this user's Permission row into the three permission flags and resets the inputs. The radio
' handlers show only the inputs the chosen condition needs, and the seek buttons open lookup
' dialogs that hand their choice back through the shared myFormParameterStrA. PrintData checks the
' flags, opens the shared connection, builds the SQL for the checked option, fills a DataSet,
' loads the matching .mrt file, sets its variables, and then previews or opens the designer. The
' connection, command, reader and adapter are shared globals of the type picked by myDatabasetype:
' 0 OleDb, 1 SqlClient, 2 MySQL.
Imports System.IO
Imports Stimulsoft.Report
Public Class Frm_reparcomplain
    ''' <summary>
    ''' Permission flags start as "Y", so every action is allowed when no Permission row matches.
    ''' Later code only compares them with "N".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the caption as it stands after SetLanguage has run, so it keeps the translated text.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    ''' <summary>
    ''' These are default message texts. SetLanguage overwrites them from MSG lines keyed ERR, WAN1,
    ''' WAN2, DUP and NFD. mErrorMsg is used as a prefix, with the exception text appended after it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    ''' <summary>
    ''' Shown when a print request finds no rows.
    ''' </summary>
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order matters. The language file is created, then applied, then the caption is captured
    ''' so it is the translated one. The permission check may queue a close. ClearText runs last so
    ''' the default radio option and today's dates are in place when the form appears.
    ''' </summary>
    Private Sub Frm_reparcomplain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Text
        CleckPermission()
        ClearText()

    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder line by line. Each line is
    ''' comma-separated, and its first field is a tag that routes the line to the matching helper.
    ''' If the file is missing, every caption and message keeps its designer or default text.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mLanguagefilename As String
        Dim mLine As String
        Dim mStrTrim As String
        Dim mWordSplit() As String

        mLanguagefilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(mLanguagefilename) = False Then
            Exit Sub
        End If
        Using MyReader As StreamReader = File.OpenText(mLanguagefilename)
            ' The combo is emptied before reading, so it ends up holding only what the CMB lines
            ' add. ClearText later sets SelectedIndex to 0, which needs at least one item to be
            ' present.
            ComboManagestatus.Items.Clear()

            mLine = MyReader.ReadLine
            Do While Not mLine Is Nothing
                ' Field 0 is the tag. MSG lines also need field 1 as the message key, so a MSG
                ' line without a comma would fail to index.
                mWordSplit = Split(mLine, ",")
                mStrTrim = Trim(mWordSplit(0))
                If mStrTrim = "LAB" Or mStrTrim = "BTN" Or mStrTrim = "CHB" Or mStrTrim = "TOT" Or mStrTrim = "GRB" Or mStrTrim = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mWordSplit)
                End If
                If mStrTrim = "RBT" Then
                    ShowLangRadio(Me, TabControl, mWordSplit)
                End If
                If mStrTrim = "CMB" Then
                    ShowLangCombo(Me, TabControl, mWordSplit)
                End If
                If mStrTrim = "FRM" Then
                    ShowLangForm(Me, mWordSplit)
                End If
                If mStrTrim = "TST" Or mStrTrim = "TSP" Then
                    ShowLangToolStrip(Me, mWordSplit)
                End If
                If mStrTrim = "MSG" Then
                    ' Only the keys listed here are read. A MSG line with any other key is
                    ' ignored.
                    If mWordSplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mWordSplit(1), mWordSplit)
                    If mWordSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mWordSplit(1), mWordSplit)
                End If
                mLine = MyReader.ReadLine
                ' Reading stops at the first blank line, so entries after a blank line are never
                ' applied. At end of file ReadLine gives Nothing, and VB's Trim turns that into an
                ' empty string, so this same test ends the loop.
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            MyReader.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Builds a fresh connection and command of the provider type chosen by myDatabasetype and
    ''' stores them in the shared globals. Any other value leaves the previous objects in place. The
    ''' method then loads this form's permission flags.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0  'Select Ms Access 
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1  'Select Ms Sql
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2  'Select My Sql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSQL As String = ""

        Dim mForm As String = Me.Name

        Try
            With myConn
                ' ADO.NET does not allow the connection string to change while the connection is
                ' open, so an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Looks up the row for the current user and this form's Name, using parameters rather
            ' than concatenated text.
            mSQL = "Select * From Permission Where Usercode=@Usercode "
            mSQL = mSQL & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mForm)

                ' The reader is shared. Read moves to the first row, and only that row is used
                ' even if several match.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            ' Values are upper-cased, so "n" also counts as a refusal. With no matching row the
            ' flags stay "Y" and the toolbar stays enabled.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString().ToUpper()
                mCanprint = mySqldr.Item("Canprint").ToString().ToUpper()
                mCandesign = mySqldr.Item("Candesign").ToString().ToUpper()

                ' A Canopen value of N refuses print and design, closes the connection and closes
                ' the form once loading has finished.
                If mCanopen = "N" Then
                    mCanprint = "N"
                    mCandesign = "N"
                    myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
                ' Only the toolbar buttons are disabled here. PrintData checks the same flags
                ' again, so the F5 and F6 keys are refused as well.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
            End If
            myConn.Close()

        Catch ex As Exception
            ' On any error the user sees the prefix message plus the exception text. The flags
            ' keep whatever values they held before the failure, "Y" by default.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar Clear button and the F4 key both go through ClearText.
    ''' </summary>
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to the day-only report. Both dates are set to now, the range boxes are
    ''' emptied and hidden, the status combo goes to its first item and option 1 is checked.
    ''' Checking RadioButton1 raises its CheckedChanged only if it was not already checked, and that
    ''' handler applies the same layout.
    ''' </summary>
    Private Sub ClearText()

        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBegincode.Visible = False
        LbEndcode.Visible = False
        LbManagestatus.Visible = False
        LbBeginmanagecode.Visible = False
        LbEndmanagecode.Visible = False

        TxtDays.Visible = True
        TxtDays.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtEndday.DateTime = Date.Now

        TxtBegin.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Visible = False
        TxtEnd.Text = ""

        ComboManagestatus.Visible = False
        ComboManagestatus.SelectedIndex = 0

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False

        ProgressBar.Visible = False
        ProgressBar.Value = 0

        RadioButton1.Checked = True

    End Sub

    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, and Up sends Shift+Tab ("+" means Shift in
    ''' SendKeys). Other keys act as shortcuts: F4 clears, F5 prints, F6 designs, F9 closes and F12
    ''' passes the caption through SwitchMode.
    ''' </summary>
    Private Sub Frm_reparcomplain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F4 Then ClearText()
            If e.KeyCode = Keys.F5 Then  'Print
                PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then Me.Close()
            If e.KeyCode = Keys.F12 Then
                Text = SwitchMode(Text)
            End If

            ' The comparison binds tighter than And, so this reads as "Control is held and the key
            ' is L".
            If e.Control And e.KeyCode = Keys.L Then
                ' When myVersion is "SS", Ctrl+L does nothing. Otherwise the form name is passed
                ' through myFormParameterStrA to the language editor dialog.
                If myVersion = "SS" Then
                Else
                    myFormParameterStrA = Me.Name
                    Dim myOBJ As New Frm_language
                    myOBJ.Location = New System.Drawing.Point(129, 101)
                    myOBJ.ShowDialog()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab, so the carriage-return character (13) is marked
    ''' handled and never reaches the focused control.
    ''' </summary>
    Private Sub Frm_reparcomplain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' A mode of "P" shows a print preview, and any other value opens the report designer. Each
    ''' checked option block runs its own query and report. The radio handlers keep one option's
    ''' inputs visible at a time. Every exit path, including errors and empty results, passes
    ''' through Finally, which restores the cursor and closes the connection.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myDataset As DataSet
        ' "P" is gated by mCanprint, and any other mode by mCandesign. Refusal returns silently
        ' without a message.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0  'Select Ms Access 
                ' Only the connection is created here. Each option block builds its own command
                ' inside a new adapter of the same provider type.
                myConn = New OleDb.OleDbConnection
            Case 1  'Select Ms Sql
                myConn = New SqlClient.SqlConnection
            Case 2  'Select My Sql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myReport As New StiReport
        Dim mSQL As String = ""
        Dim Report_Path As String


        Try
            ' Finally restores this wait cursor on every exit path.
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Option 1 filters on the day range only. The dates are cut to .Date so the time of
            ' day is dropped, and SeekDate's text is placed straight into the SQL. Between
            ' includes both ends, so a range from the 1st to the 3rd covers all three days.
            If RadioButton1.Checked = True Then
                mSQL = "Select * From Arcomplain "
                mSQL = mSQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                mSQL = mSQL & " Order By Days,Docno "

                Select Case myDatabasetype
                    Case 0  'Select Ms Access 
                        ' myAdapter is a shared global. It is replaced for each query so its
                        ' command carries this block's SQL on the current connection.
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    Case 1  'Select Ms Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2  'Select My Sql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                myDataset = New DataSet

                ' The table name "Arcomplain" is the name the row-count check reads back. RegData
                ' then hands the whole DataSet to the report.
                myAdapter.Fill(myDataset, "Arcomplain")

                ' Only printing stops on an empty result. Design mode opens the designer even with
                ' no rows, so the layout can still be edited.
                If mChkprintdata = "P" Then
                    If myDataset.Tables("Arcomplain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Report_Path = myReportPath & "\Rep_arcomplainbyday.mrt"

                ' The script language is set before Load and the report is compiled before its
                ' variables are assigned. The indexer below writes to the compiled report's
                ' variables.
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(Report_Path)
                myReport.Compile()
                ' The condition line is built from the captions and values on screen, for example
                ' "<LbDays> 01/01 <LbEndday> 31/01".
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton1.Text
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Option 2 adds a Roomcode condition from the two text boxes. Both filled gives
            ' Between @Begin AND @End, only the end filled gives equality with @End, only the
            ' begin filled gives equality with @Begin, and both blank adds nothing. For example,
            ' begin "A01" with end blank yields Roomcode = @Begin.
            If RadioButton2.Checked = True Then
                mSQL = "Select * From Arcomplain "
                mSQL = mSQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSQL = mSQL & " And Roomcode Between @Begin AND @End "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        mSQL = mSQL & " And Roomcode = @End "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            mSQL = mSQL & " And Roomcode = @Begin "
                        End If
                    End If
                End If
                mSQL = mSQL & " Order By Days,Docno "

                Select Case myDatabasetype
                    Case 0  'Select Ms Access 
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    Case 1  'Select Ms Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2  'Select My Sql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                ' A parameter is added only when its placeholder is in the SQL. @Begin is always
                ' added before @End, which matches their order in the Between clause for a
                ' provider that binds by position. Blankness is tested on trimmed text, but the
                ' untrimmed text is what gets passed.
                If mSQL.Contains("@Begin") Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If mSQL.Contains("@End") Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet

                myAdapter.Fill(myDataset, "Arcomplain")


                If mChkprintdata = "P" Then
                    If myDataset.Tables("Arcomplain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Each option has its own report file under myReportPath. These variable names
                ' (Showcondition, Companyname, Companytel, Printname, Showtitle) are the ones set
                ' for every report.
                Report_Path = myReportPath & "\Rep_arcomplainbyroomcode.mrt"

                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(Report_Path)
                myReport.Compile()
                ' The condition line adds the room captions and the typed values. Blank values
                ' still leave their captions in the text.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & " " & LbRoombegin.Text & "  " & TxtBegin.Text & "  " & LbRoomend.Text & "  " & TxtEnd.Text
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

            ' Option 3 applies the same begin/end logic to Arcarddoc, with the same parameter
            ' handling as the room option.
            If RadioButton3.Checked = True Then
                mSQL = "Select * From Arcomplain "
                mSQL = mSQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSQL = mSQL & " And Arcarddoc Between @Begin AND @End "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        mSQL = mSQL & " And Arcarddoc = @End "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            mSQL = mSQL & " And Arcarddoc = @Begin "
                        End If
                    End If
                End If
                mSQL = mSQL & " Order By Days,Docno"

                Select Case myDatabasetype
                    Case 0  'Select Ms Access 
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    Case 1  'Select Ms Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2  'Select My Sql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                If mSQL.Contains("@Begin") Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If mSQL.Contains("@End") Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet

                myAdapter.Fill(myDataset, "Arcomplain")


                If mChkprintdata = "P" Then
                    If myDataset.Tables("Arcomplain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Report_Path = myReportPath & "\Rep_arcomplainbyarcarddoc.mrt"

                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(Report_Path)
                myReport.Compile()
                ' The condition line uses the card captions alongside the typed range.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & " " & LbBegincard.Text & "  " & TxtBegin.Text & "  " & LbEndcard.Text & "  " & TxtEnd.Text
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
            ' Option 4 filters on Managestatus instead of a range, and the begin/end boxes are not
            ' used.
            If RadioButton4.Checked = True Then
                mSQL = "Select * From Arcomplain "
                mSQL = mSQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Only the first character of the combo text is used as the status code. For
                ' example, an item whose text starts with "2" filters on '2', and empty combo text
                ' gives Managestatus = ''.
                mSQL = mSQL & " And Managestatus= '" & Mid(ComboManagestatus.Text, 1, 1) & "' "

                Select Case myDatabasetype
                    Case 0  'Select Ms Access 
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    Case 1  'Select Ms Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2  'Select My Sql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                myDataset = New DataSet

                myAdapter.Fill(myDataset, "Arcomplain")


                If mChkprintdata = "P" Then
                    If myDataset.Tables("Arcomplain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Report_Path = myReportPath & "\Rep_arcomplainbymanagestatus.mrt"

                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(Report_Path)
                myReport.Compile()
                ' The condition line shows the full combo text, not just the one-character code
                ' sent to the query.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & " " & LbManagestatus.Text & "  " & ComboManagestatus.Text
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
            ' Option 5 applies the same begin/end logic to Personcode.
            If RadioButton5.Checked = True Then
                mSQL = "Select * From Arcomplain "
                mSQL = mSQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSQL = mSQL & " And Personcode Between @Begin AND @End "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        mSQL = mSQL & " And Personcode = @End "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            mSQL = mSQL & " And Personcode = @Begin "
                        End If
                    End If
                End If
                mSQL = mSQL & " Order By Days,Docno "

                Select Case myDatabasetype
                    Case 0  'Select Ms Access 
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    Case 1  'Select Ms Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2  'Select My Sql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                If mSQL.Contains("@Begin") Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If mSQL.Contains("@End") Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet

                myAdapter.Fill(myDataset, "Arcomplain")


                If mChkprintdata = "P" Then
                    If myDataset.Tables("Arcomplain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Report_Path = myReportPath & "\Rep_arcomplainbypersoncode.mrt"

                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(Report_Path)
                myReport.Compile()
                ' This option and option 6 put " - " between the two dates, while the other
                ' options use only spaces.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & " - " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbBegincode.Text & "  " & TxtBegin.Text & "  " & LbEndcode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton5.Text
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Option 6 applies the begin/end logic to Managecode and uses the same person lookup
            ' as option 5.
            If RadioButton6.Checked = True Then
                mSQL = "Select * From Arcomplain "
                mSQL = mSQL & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mSQL = mSQL & " And Managecode Between @Begin AND @End "
                Else
                    If Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                        mSQL = mSQL & " And Managecode = @End "
                    Else
                        If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                            mSQL = mSQL & " And Managecode = @Begin "
                        End If
                    End If
                End If
                ' Option 6 always restricts to status '2', whatever the combo shows, because the
                ' combo is hidden for this option.
                mSQL = mSQL & " And Managestatus = '2' "
                mSQL = mSQL & " Order By Days,Docno "

                Select Case myDatabasetype
                    Case 0  'Select Ms Access 
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                    Case 1  'Select Ms Sql
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                    Case 2  'Select My Sql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select
                If mSQL.Contains("@Begin") Then myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
                If mSQL.Contains("@End") Then myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
                myDataset = New DataSet

                myAdapter.Fill(myDataset, "Arcomplain")


                If mChkprintdata = "P" Then
                    If myDataset.Tables("Arcomplain").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Report_Path = myReportPath & "\Rep_arcomplainbymanagecode.mrt"

                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(Report_Path)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & " - " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbBeginmanagecode.Text & "  " & TxtBegin.Text & "  " & LbEndmanagecode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton6.Text
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' This normal-path close is repeated in Finally. Closing an ADO.NET connection that is
            ' already closed has no effect.
            myConn.Close()
        Catch ex As Exception
            ' Failures in the query, the report load, Compile or Show/Design are all reported here
            ' with the error prefix.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the lookup that fits the checked option: rooms for 2, cards for 3, persons for 5 and
    ''' 6. The button is hidden for options 1 and 4. After the modal dialog closes, a non-blank
    ''' value left in the shared myFormParameterStrA is copied into the begin box, and a blank value
    ''' leaves the box unchanged.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Then
            Dim myOBJ As New Frm_seekroomcode
            myOBJ.Location = New System.Drawing.Point(129, 101)
            myOBJ.ShowDialog(Me)
        Else
            If RadioButton3.Checked = True Then
                Dim myOBJ As New Frm_seekarcard
                myOBJ.Location = New System.Drawing.Point(129, 101)
                myOBJ.ShowDialog(Me)
            Else
                If RadioButton5.Checked = True Or RadioButton6.Checked = True Then
                    Dim myOBJ As New Frm_seekpersoncode
                    myOBJ.Location = New System.Drawing.Point(129, 101)
                    myOBJ.ShowDialog(Me)
                End If
            End If
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same as the begin button, but the value from myFormParameterStrA goes into the end box.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton2.Checked = True Then
            Dim myOBJ As New Frm_seekroomcode
            myOBJ.Location = New System.Drawing.Point(129, 101)
            myOBJ.ShowDialog(Me)
        Else
            If RadioButton3.Checked = True Then
                Dim myOBJ As New Frm_seekarcard
                myOBJ.Location = New System.Drawing.Point(129, 101)
                myOBJ.ShowDialog(Me)
            Else
                If RadioButton5.Checked = True Or RadioButton6.Checked = True Then
                    Dim myOBJ As New Frm_seekpersoncode
                    myOBJ.Location = New System.Drawing.Point(129, 101)
                    myOBJ.ShowDialog(Me)
                End If
            End If
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Each radio handler runs when its button becomes checked or unchecked. None tests Checked, so
    ''' each always applies its own layout. Option 1 shows only the two dates and hides every range
    ''' control.
    ''' </summary>
    Private Sub RadioButton01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBegincode.Visible = False
        LbEndcode.Visible = False
        LbManagestatus.Visible = False
        LbBeginmanagecode.Visible = False
        LbEndmanagecode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        ' Clearing the range boxes stops a value typed for one option from filtering a different
        ' field after switching.
        TxtBegin.Text = ""
        TxtEnd.Text = ""

        ComboManagestatus.Visible = False

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False

        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Option 2 shows the room captions, both range boxes and both seek buttons, and empties the
    ''' boxes.
    ''' </summary>
    Private Sub RadioButton02_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = True
        LbRoomend.Visible = True
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBegincode.Visible = False
        LbEndcode.Visible = False
        LbManagestatus.Visible = False
        LbBeginmanagecode.Visible = False
        LbEndmanagecode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""

        ComboManagestatus.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True

        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Option 3 uses the same two boxes and seek buttons, but labelled with the card captions.
    ''' </summary>
    Private Sub RadioButton03_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = True
        LbEndcard.Visible = True
        LbBegincode.Visible = False
        LbEndcode.Visible = False
        LbManagestatus.Visible = False
        LbBeginmanagecode.Visible = False
        LbEndmanagecode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""

        ComboManagestatus.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True

        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Option 4 hides the range boxes and shows the status combo. It leaves the combo's current
    ''' selection as it is.
    ''' </summary>
    Private Sub RadioButton04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBegincode.Visible = False
        LbEndcode.Visible = False
        LbManagestatus.Visible = True
        LbBeginmanagecode.Visible = False
        LbEndmanagecode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Visible = False
        TxtEnd.Text = ""

        ComboManagestatus.Visible = True

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False

        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Option 5 shows the person code captions with the range boxes and seek buttons.
    ''' </summary>
    Private Sub RadioButton05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBegincode.Visible = True
        LbEndcode.Visible = True
        LbManagestatus.Visible = False
        LbBeginmanagecode.Visible = False
        LbEndmanagecode.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""

        ComboManagestatus.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True

        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Option 6 shows the manage-code captions. Its seek buttons open the person lookup, as option
    ''' 5's do.
    ''' </summary>
    Private Sub RadioButton06_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbBegincode.Visible = False
        LbEndcode.Visible = False
        LbManagestatus.Visible = False
        LbBeginmanagecode.Visible = True
        LbEndmanagecode.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""

        ComboManagestatus.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True

        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

End Class
