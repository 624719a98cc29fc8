' Lets a user pick one of eleven other-payment report layouts, enter the filters that layout
' needs, and then either preview the filled report or open it in the Stimulsoft designer. On load
' the form applies its language file, reads the user's permission row for this form, and resets
' the inputs. After that, each radio button's CheckedChanged handler shows only the inputs its
' report uses. PrintData builds a provider-specific SQL query from the checked radio button, fills
' a DataSet through the shared connection and adapter, and passes it, with header variables, to a
' report file under myReportPath. Shared variables such as myConn, myCmd, myAdapter,
' myDatabasetype and myFormParameterStrA hold whatever the last call left in them, and the next
' call starts from that state.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Design
Imports Stimulsoft.Report.Print

Public Class Frm_repotherpay
    ''' <summary>
    ''' Each permission flag defaults to Y, so every action stays allowed when CleckPermission finds
    ''' no Permission row for the user and form. A stored N, in either case because the values are
    ''' upper-cased, turns the matching action off.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the window title as it stands after SetLanguage has run, so it keeps the translated
    ''' text rather than the designer text.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False

    'ตัวแปรสำหรับเก็บค่า Error Warning Information 
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These defaults stay in use until SetLanguage finds a MSG row keyed WAN1, WAN2, NFD, DUP or
    ''' ERR and replaces the matching text. mErrorMsg is placed in front of the exception message in
    ''' every error box this form shows.
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    ''' <summary>
    ''' PrintData shows this text only in preview mode, when the chosen query returns no rows.
    ''' Design mode never shows it.
    ''' </summary>
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order of these calls matters. The language file is created and applied before mFormtext
    ''' records the title, so the stored title is the translated one. Permissions are read before
    ''' the inputs are reset. ClearText runs last because it sets SelectedIndex on combo lists that
    ''' SetLanguage may have emptied and refilled.
    ''' </summary>
    Private Sub Frm_repotherpay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)

        SetLanguage()

        mFormtext = Me.Text

        CleckPermission()

        ClearText()
    End Sub

    ''' <summary>
    ''' Reads the form's .ns language file line by line and splits each line on commas, with no
    ''' quoting. The trimmed first field selects the helper that applies the line: LAB, BTN, CHB,
    ''' TOT, GRB and TAB go to ShowLangText, RBT to ShowLangRadio, CMB to ShowLangCombo, FRM to
    ''' ShowLangForm, and TST or TSP to ShowLangToolStrip. A line with any other first field is read
    ''' and skipped. There is no Catch here, so an exception from a helper reaches the Load handler
    ''' after Finally has released the reader.
    ''' </summary>
    Private Sub SetLanguage()
        Dim MyfileName As String
        Dim TempString, StringRowType As String
        Dim StringSplit() As String

        ' The path is built from the application folder, a Language subfolder and the form's Name.
        ' For example, with startup path C:\App this gives C:\App\Language\Frm_repotherpay.ns.
        MyfileName = Application.StartupPath & "\" & "Language" & "\" & Me.Name & ".ns"

        Dim SR As StreamReader

        ' Without the file the method returns before touching the combo lists. Their designer
        ' items therefore remain, and ClearText's SelectedIndex assignments still find items.
        If Not System.IO.File.Exists(MyfileName) Then
            Exit Sub
        End If
        SR = File.OpenText(MyfileName)

        Try
            ' Both combo lists are emptied before any line is read. ClearText later sets
            ' ComboMonth to index Date.Now.Month - 1 and ComboTaxtype to index 0, so once this
            ' runs the language file must put back at least twelve month items and one tax type
            ' item. Otherwise those index assignments throw ArgumentOutOfRangeException.
            ComboMonth.Items.Clear()
            ComboTaxtype.Items.Clear()

            TempString = SR.ReadLine

            While Not TempString Is Nothing
                ' Split keeps empty fields, so a line with no comma gives a one-element array. A
                ' MSG line needs at least two fields, because its key is read from StringSplit(1).
                StringSplit = Split(TempString, ",")

                StringRowType = Trim(StringSplit(0))

                If StringRowType = "LAB" Or StringRowType = "BTN" Or StringRowType = "CHB" Or _
                   StringRowType = "TOT" Or StringRowType = "GRB" Or StringRowType = "TAB" Then

                    ShowLangText(Me, TabControl, ToolTip, StringSplit)

                End If

                If StringRowType = "RBT" Then

                    ShowLangRadio(Me, TabControl, StringSplit)

                End If

                If StringRowType = "CMB" Then

                    ShowLangCombo(Me, TabControl, StringSplit)

                End If

                If StringRowType = "FRM" Then

                    ShowLangForm(Me, StringSplit)

                End If

                If StringRowType = "TST" Or StringRowType = "TSP" Then

                    ShowLangToolStrip(Me, StringSplit)

                End If

                ' For MSG lines the second field is the key, and each key overwrites exactly one
                ' message field. If the same key appears twice, the later line's text is the one
                ' kept.
                If StringRowType = "MSG" Then

                    If StringSplit(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(StringSplit(1), StringSplit)
                    End If

                    If StringSplit(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(StringSplit(1), StringSplit)
                    End If

                    If StringSplit(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(StringSplit(1), StringSplit)
                    End If

                    If StringSplit(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(StringSplit(1), StringSplit)
                    End If

                    If StringSplit(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(StringSplit(1), StringSplit)
                    End If

                End If

                ' ReadLine returns Nothing at end of file, and VB's Trim turns Nothing into an
                ' empty string. The same length test therefore ends the loop both at end of file
                ' and at the first blank or all-space line, and lines after a blank line are never
                ' applied.
                TempString = SR.ReadLine

                If Trim(TempString).Length = 0 Then
                    Exit While
                End If

            End While

            SR.Close()

        Finally
            ' Finally releases the reader even when a helper throws part-way through. On the
            ' normal path it runs after Close has already released it.
            If SR IsNot Nothing Then SR.Dispose()
        End Try

    End Sub

    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return mName
    End Function

    Private Sub AddCodeParams()
        If Trim(TxtBegin.Text).Length > 0 Then
            myAdapter.SelectCommand.Parameters.AddWithValue("@Begin", TxtBegin.Text)
        End If
        If Trim(TxtEnd.Text).Length > 0 Then
            myAdapter.SelectCommand.Parameters.AddWithValue("@End", TxtEnd.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens a connection for the configured provider in the shared myConn, looks up the Permission
    ''' row for the current user code and this form's Name, and copies Canopen, Canprint and
    ''' Candesign into the form's flags. The two parameters are added in the same order as their
    ''' marks, which is what lets positional OleDb binding work. On any failure the error box shows
    ''' mErrorMsg, and the flags keep their Y defaults.
    ''' </summary>
    Private Sub CleckPermission()
        ' Database types 0, 1 and 2 select the OleDb, SQL Server and MySQL classes. Any other
        ' value leaves myConn and myCmd as some earlier code set them.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySQL As String = ""
        Dim mFormname As String = Me.Name

        Try

            With myConn

                ' The connection is closed first because ADO.NET connections do not accept a new
                ' ConnectionString while open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn

                .Open()

            End With

            ' For OleDb this produces Select * From Permission Where Usercode=? And Formname=?.
            ' The other providers get @Usercode and @Formname in those positions.
            mySQL = "Select * From Permission Where Usercode=" & _
                    ParamMark("@Usercode") & " "
            mySQL = mySQL & "And Formname=" & ParamMark("@Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)

                mySqldr = .ExecuteReader
            End With

            ' Read advances to the first matching row, so only that row counts if several match.
            ' HasRows is true whenever the query returned any row.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                ' A NULL column reads as an empty string. That is neither Y nor N, and because
                ' PrintData refuses only on N, the action stays enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Disabling the toolbar buttons blocks mouse use. PrintData tests the same flags
                ' again, and that second test is what blocks the F5 and F6 shortcuts.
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
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state. The month and year inputs of the first report are
    ''' shown, every other filter is hidden, both dates become today, the code boxes are emptied and
    ''' the first radio button is checked. The same visibility settings are repeated here because
    ''' checking a radio button that is already checked raises no CheckedChanged, so RadioButton1's
    ''' handler would not run when Clear is used while the first report is selected.
    ''' </summary>
    Private Sub ClearText()
        LbMonth.Visible = True
        LbYear.Visible = True

        LbDays.Visible = False
        LbEndday.Visible = False

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = False
        ' Both date pickers are set to now. The date-range reports use only the date part, through
        ' DateTime.Date.
        TxtDays.DateTime = Date.Now
        TxtEndday.Visible = False
        TxtEndday.DateTime = Date.Now

        TxtBegin.Visible = False
        TxtEnd.Visible = False

        TxtBegin.Text = ""
        TxtEnd.Text = ""

        TxtYear.Visible = True
        ' When the language is TH, the clock year is shown with 543 added if it is below 2500. A
        ' clock year of 2000 is shown as 2543, while a year already at 2500 or above is shown
        ' unchanged. The Payitem reports later bind this text exactly as it appears in the box.
        Dim aa As Integer = Date.Now.Year
        TxtYear.Text = aa
        If myLanguage = "TH" Then
            If aa < 2500 Then
                TxtYear.Text = aa + 543
            End If
        End If

        ComboMonth.Visible = True
        ' Month numbers 1 to 12 map to indexes 0 to 11, so ComboMonth needs at least twelve items.
        ' In month 12 the index is 11.
        ComboMonth.SelectedIndex = Date.Now.Month - 1

        ComboTaxtype.Visible = False
        ' Index 0 selects the first tax type. PrintData uses only the first character of its text.
        ComboTaxtype.SelectedIndex = 0

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0

        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts. Enter and Down move focus forward with a simulated Tab, and Up sends
    ''' Shift+Tab (the + prefix in SendKeys). F4 clears, F5 previews, F6 opens the designer, F9
    ''' closes, F12 replaces the title with SwitchMode's result, and Ctrl+L opens Frm_language. Keys
    ''' pressed inside child controls reach this handler only when the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub Frm_repotherpay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
                Dim myform As New Frm_language

                myform.Location = New Point(129, 101)
                myform.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, so it is not passed on after KeyDown has already
    ''' turned Enter into a Tab.
    ''' </summary>
    Private Sub Frm_repotherpay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
    ''' Previews the chosen report when mChkprintdata is P, and opens it in the Stimulsoft designer
    ''' for any other value. Each radio button has its own If block, and only blocks whose button is
    ''' checked run. Each block follows the same steps: build the SQL, create the adapter matching
    ''' the provider, bind parameters, fill, stop on an empty result in preview mode, load and
    ''' compile the .mrt file, set its header variables, register the data and show it. The
    ''' connection and cursor are restored in Finally on every exit.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)

        Dim myReadsql As DataSet

        ' The gate uses the flags read by CleckPermission. Any mode other than P is checked
        ' against Candesign, so F6 is refused in the same way as the disabled design button.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' A fresh connection object is created on each call. Each block must then build the
        ' adapter and command from the same provider, which is why every block repeats this
        ' three-way switch.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' One StiReport is created per call. Only the checked block loads a report file into it.
        Dim report As New StiReport
        Dim myFile As String = ""
        Dim mySQL As String = ""
        Dim mySelect As String = ""

        Try
            ' The wait cursor is put back in Finally, which also runs on the early Exit Sub taken
            ' when nothing is found.
            Cursor.Current = Cursors.WaitCursor

            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn

                .Open()

            End With


            ' Otherpayhead rows whose Payitem equals the year text, a dash and the whole month
            ' text. For example, a year of 2543 with a month text of 03 would bind 2543-03.
            If RadioButton1.Checked = True Then
                mySelect = "Select * From Otherpayhead "

                mySQL = mySelect & " Where Payitem = " & ParamMark("@Payitem") & " "

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' This is added after the SelectCommand exists. With OleDb, the single ? mark
                ' takes this value by position.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & ComboMonth.Text)

                myReadsql = New DataSet
                ' The table name passed to Fill is the name under which RegData exposes the rows
                ' to the report, and the empty check below reads the same name.
                myAdapter.Fill(myReadsql, "Otherpayhead")

                ' Only preview stops on an empty result. In design mode the report file opens even
                ' with no rows, so its layout can be edited without matching data.
                If mChkprintdata = "P" Then
                    If myReadsql.Tables("Otherpayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaybypayitem.mrt"
                ' The script language is set before Load. The header variables are set after
                ' Compile through the report's indexer, so they reach the compiled report that
                ' Show and Design use.
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                ' Showcondition repeats the active filter in the report header, built from the
                ' visible label texts and inputs. Companyname, Companytel and Printname come from
                ' shared values, and Showtitle is the checked radio button's caption.
                report("Showcondition") = LbMonth.Text & "   " & TxtYear.Text & "-" & ComboMonth.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton1.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    ' Show displays the compiled report in the Stimulsoft viewer, and Design opens
                    ' the same report in the designer.
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Otherpayhead rows whose Days fall between the two pickers' dates. SeekDate turns
            ' each date into text written straight into the SQL, so this query binds no
            ' parameters. Between includes both ends, and a start date later than the end date
            ' matches no rows.
            If RadioButton2.Checked = True Then
                mySelect = "Select * From Otherpayhead "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & " "

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "Otherpayhead")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("Otherpayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaybyday.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton2.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Date range plus an optional room-code filter. Both codes give a Roomcode Between
            ' clause, one code gives an exact match on that code, and with no codes the date range
            ' alone applies.
            If RadioButton3.Checked = True Then
                mySelect = "Select * From Otherpayhead "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & " "

                ' Worked cases: Begin A01 and End A05 give Roomcode Between ? AND ? on OleDb. Only
                ' End A05 gives Roomcode = ?, and AddCodeParams then binds only @End, so the marks
                ' and the bound values match in count and order.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Roomcode Between " & ParamMark("@Begin") & " AND " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Roomcode = " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Roomcode = " & ParamMark("@Begin") & " "
                End If

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                ' AddCodeParams repeats the blank tests used for the clause above. It has to
                ' follow the adapter switch because it adds parameters to myAdapter.SelectCommand.
                AddCodeParams()

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "Otherpayhead")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("Otherpayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaybyroomcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton3.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Same pattern as the room-code report, but the optional code range filters Usercode,
            ' and the seek buttons open the person lookup.
            If RadioButton4.Checked = True Then
                mySelect = "Select * From Otherpayhead "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & " "

                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Usercode Between " & ParamMark("@Begin") & " AND " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Usercode = " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Usercode = " & ParamMark("@Begin") & " "
                End If

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                AddCodeParams()

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "Otherpayhead")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("Otherpayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaybypersoncode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton4.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Date range plus Taxtype equal to the first character of the selected tax type text.
            ' That character is written between quotes in the SQL rather than bound as a
            ' parameter.
            If RadioButton5.Checked = True Then
                mySelect = "Select * From Otherpayhead "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & " "

                ' Mid(text, 1, 1) keeps a single character. For example, a tax type text starting
                ' with V gives Taxtype = 'V'.
                mySQL = mySQL & " And Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "Otherpayhead")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("Otherpayhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaybytaxtype.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbTaxtype.Text & "   " & ComboTaxtype.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton5.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Summary by account. View_otherpay rows in the date range, optionally limited to an
            ' account-code range, are grouped and summed into Quans, Reduceitemmoneys,
            ' MoneyTrades, Moneytaxs and Amounts. Because Accdes and Usecount are grouping columns
            ' too, an account code whose rows carry two different descriptions or counts yields
            ' two summary rows.
            If RadioButton6.Checked = True Then
                mySelect = "Select Acccode,Accdes,Usecount,Sum(Quan) As Quans,Sum(Reduceitemmoney) As Reduceitemmoneys, "
                mySelect = mySelect & " Sum(MoneyTrade) As MoneyTrades,Sum(Moneytax) As Moneytaxs,SUM(Amount) As Amounts "
                mySelect = mySelect & " From View_otherpay "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "

                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Acccode Between " & ParamMark("@Begin") & " And " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Acccode = " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Acccode = " & ParamMark("@Begin") & " "
                End If

                ' The summary rows are ordered by account code only. The date order used by the
                ' other reports does not apply to grouped rows.
                mySQL = mySQL & " Group by Acccode,Accdes,Usecount "
                mySQL = mySQL & " Order by Acccode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                AddCodeParams()

                myReadsql = New DataSet
                ' The result is stored under the same name as the source view, and the empty check
                ' reads that name.
                myAdapter.Fill(myReadsql, "View_otherpay")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("View_otherpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaybyacccode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                ' The header includes both code boxes and their labels, even when the boxes are
                ' blank.
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbAcccode.Text & "  " & TxtBegin.Text & "  " & LbEndacccode.Text & "  " & TxtEnd.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton6.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Detail rows from View_otherpay for one Payitem. Here only the first two characters
            ' of the month text are bound: a year of 2543 and a month text beginning 03 give
            ' 2543-03. The first report, by contrast, binds the whole month text.
            If RadioButton7.Checked = True Then
                mySelect = "Select * From View_otherpay "

                mySQL = mySelect & " Where Payitem = " & ParamMark("@Payitem") & " "

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "View_otherpay")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("View_otherpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaydetailbypayitem.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                ' The header shows the same year and two-character month that was bound as the
                ' parameter.
                report("Showcondition") = LbMonth.Text & ":  " & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton7.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Detail rows from View_otherpay in the date range only, with no code filter and no
            ' parameters.
            If RadioButton8.Checked = True Then
                mySelect = "Select * From View_otherpay "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "View_otherpay")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("View_otherpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaydetailbyday.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton8.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Detail rows in the date range with the same optional room-code filter as the third
            ' report. Ordering by Roomcode first keeps each room's rows together.
            If RadioButton9.Checked = True Then
                mySelect = "Select * From View_otherpay "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "

                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Roomcode Between " & ParamMark("@Begin") & " AND " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Roomcode = " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Roomcode = " & ParamMark("@Begin") & " "
                End If

                mySQL = mySQL & " Order By Roomcode,Days,Docno,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                AddCodeParams()

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "View_otherpay")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("View_otherpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaydetailbyroomcode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                ' The header adds the room-code labels and both code boxes to the date range.
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text _
                                            & "  " & LbRoombegin.Text & "  " & TxtBegin.Text & "  " & LbRoomend.Text & "  " & TxtEnd.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton9.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Detail rows in the date range for one tax type, using the same quoted first
            ' character as the fifth report.
            If RadioButton10.Checked = True Then
                mySelect = "Select * From View_otherpay "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "

                mySQL = mySQL & " And Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "

                mySQL = mySQL & " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "View_otherpay")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("View_otherpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaydetailbytaxtype.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text _
                                            & " " & LbTaxtype.Text & "  " & ComboTaxtype.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton10.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            ' Detail rows in the date range with the same optional account-code filter as the
            ' summary report.
            If RadioButton11.Checked = True Then
                mySelect = "Select  * From View_otherpay "

                mySQL = mySelect & " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "

                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Acccode Between " & ParamMark("@Begin") & " And " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL = mySQL & " And Acccode = " & ParamMark("@End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL = mySQL & " And Acccode = " & ParamMark("@Begin") & " "
                End If

                ' No leading space is needed before Order here. The date clause ends with two
                ' spaces and each code clause ends with one, so the words stay separated.
                mySQL = mySQL & "Order by Roomcode, Acccode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New Data.OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New Data.SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
                End Select

                AddCodeParams()

                myReadsql = New DataSet
                myAdapter.Fill(myReadsql, "View_otherpay")

                If mChkprintdata = "P" Then
                    If myReadsql.Tables("View_otherpay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myFile = myReportPath & "\Rep_otherpaydetailbyacccode.mrt"
                report.ScriptLanguage = StiReportLanguageType.VB
                report.Load(myFile)
                report.Compile()
                report("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbAcccode.Text & "  " & TxtBegin.Text & "  " & LbEndacccode.Text & "  " & TxtEnd.Text
                report("Companyname") = myCompanyName
                report("Companytel") = myCompanyTel
                report("Printname") = myUserName
                report("Showtitle") = RadioButton11.Text

                report.RegData(myReadsql)

                If mChkprintdata = "P" Then
                    report.Show()
                Else
                    report.Design()
                End If

            End If

            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as opening the connection, running the query, or loading or
            ' compiling the report file, is shown as mErrorMsg followed by the exception text.
            ' Finally then restores the cursor and closes the connection.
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
    ''' Opens the lookup form that matches the checked report: room codes for reports 3 and 9,
    ''' person codes for 4, and account codes for 6 and 11. For the other reports no lookup opens,
    ''' and their seek buttons are hidden anyway.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton3.Checked = True Then
            Dim myfrm As New Frm_seekroomcode
            myfrm.Location = New Point(129, 101)
            myfrm.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim myfrm As New Frm_seekpersoncode
            myfrm.Location = New Point(129, 101)
            myfrm.ShowDialog(Me)
        ElseIf RadioButton6.Checked = True Then
            Dim myfrm As New Frm_seekacccode
            myfrm.Location = New Point(129, 101)
            myfrm.LbChktype.Text = ""
            myfrm.ShowDialog(Me)
        ElseIf RadioButton9.Checked = True Then
            Dim myfrm As New Frm_seekroomcode
            myfrm.Location = New Point(129, 101)
            myfrm.ShowDialog(Me)
        ElseIf RadioButton11.Checked = True Then
            Dim myfrm As New Frm_seekacccode
            myfrm.Location = New Point(129, 101)
            myfrm.LbChktype.Text = ""
            myfrm.ShowDialog(Me)
        End If

        ' Whatever non-blank text the shared myFormParameterStrA holds when the dialog closes is
        ' copied into TxtBegin. The variable is not emptied before the dialog opens, so a value
        ' set earlier, for example by Ctrl+L, is also copied if the lookup leaves it unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same logic as BtnSeekbegin, but for the end of the range: the same lookups are opened per
    ''' report, and the shared value is copied into TxtEnd.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton3.Checked = True Then
            Dim myfrm As New Frm_seekroomcode
            myfrm.Location = New Point(129, 101)
            myfrm.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim myfrm As New Frm_seekpersoncode
            myfrm.Location = New Point(129, 101)
            myfrm.ShowDialog(Me)
        ElseIf RadioButton6.Checked = True Then
            Dim myfrm As New Frm_seekacccode
            myfrm.Location = New Point(129, 101)
            myfrm.LbChktype.Text = ""
            myfrm.ShowDialog(Me)
        ElseIf RadioButton9.Checked = True Then
            Dim myfrm As New Frm_seekroomcode
            myfrm.Location = New Point(129, 101)
            myfrm.ShowDialog(Me)
        ElseIf RadioButton11.Checked = True Then
            Dim myfrm As New Frm_seekacccode
            myfrm.Location = New Point(129, 101)
            myfrm.LbChktype.Text = ""
            myfrm.ShowDialog(Me)
        End If

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Layout for the Payitem report on Otherpayhead: the year and month are shown, and the date,
    ''' code and tax inputs are hidden. Like every handler below, it runs both when its button is
    ''' checked and when it is unchecked, and it does not test Checked, so the layout left on screen
    ''' depends on the newly checked button's handler running last. Each handler also empties
    ''' TxtBegin and TxtEnd, so a code picked for one kind of report is never reused by another.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbMonth.Visible = True
        LbYear.Visible = True

        LbDays.Visible = False
        LbEndday.Visible = False

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = False
        TxtEndday.Visible = False

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = True
        ComboMonth.Visible = True

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ' Each layout hides the progress bar and sets its value back to zero.
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Layout for the date-range report on Otherpayhead: both date pickers are shown, and every
    ''' code, tax and month input is hidden.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Layout for the room-code report: the date pickers, the room labels, both code boxes and both
    ''' seek buttons are shown.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = True
        LbRoomend.Visible = True

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Layout for the person-code report: the same inputs as the room-code layout, but with the
    ''' person-code labels.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = True
        LbEndpersoncode.Visible = True

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Layout for the tax-type report: the date pickers plus the tax label and combo. The code
    ''' boxes and seek buttons stay hidden.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = True

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Layout for the account summary: the date pickers, the account labels, both code boxes and
    ''' both seek buttons.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = True
        LbEndacccode.Visible = True

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Layout for the Payitem detail report: the same year and month inputs as the first report.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbMonth.Visible = True
        LbYear.Visible = True

        LbDays.Visible = False
        LbEndday.Visible = False

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = False
        TxtEndday.Visible = False

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = True
        ComboMonth.Visible = True

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Layout for the detail-by-day report: only the two date pickers and their labels.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Layout for the room-code detail report, matching the room-code layout of the third report.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = True
        LbRoomend.Visible = True

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Layout for the tax-type detail report, matching the fifth report's date pickers and tax
    ''' combo.
    ''' </summary>
    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False

        LbTaxtype.Visible = True

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = True

        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Layout for the account-code detail report, matching the account summary's inputs and seek
    ''' buttons.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        LbMonth.Visible = False
        LbYear.Visible = False

        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False

        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False

        LbAcccode.Visible = True
        LbEndacccode.Visible = True

        LbTaxtype.Visible = False

        TxtDays.Visible = True
        TxtEndday.Visible = True

        TxtBegin.Visible = True
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        TxtYear.Visible = False
        ComboMonth.Visible = False

        ComboTaxtype.Visible = False

        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

End Class
