' Builds and shows yearly, per-room and monthly per-building reports of electricity and water
' meter readings, either as a print preview or in the report designer. On load the form takes its
' captions and messages from a language file, reads the user's rights for this form from the
' Permission table, then resets the inputs; those rights gate the print and design actions.
' PrintData opens a connection for the provider chosen by myDatabasetype and picks a query by the
' checked radio button. It fills a DataSet and hands it, with header variables, to a Stimulsoft
' report template. The radio button handlers and the two lookup buttons only rearrange or fill the
' filter inputs that PrintData later reads.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.IO
Public Class Frm_repmeter
    ''' <summary>
    ''' Permission flags default to "Y", so when no Permission row matches or the lookup fails,
    ''' printing and design stay allowed and the form stays open.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    '*** Message
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Message defaults, like mErrorMsg above; SetLanguage replaces each one when the language file
    ''' has an MSG line with the matching key (WAN1, WAN2, NFD, DUP, ERR).
    ''' </summary>
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Private Sub Frm_repmeter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        ' Captions and messages are loaded before CleckPermission, so an error there is shown with
        ' the localized mErrorMsg.
        SetLanguage()
        mFormtext = Text
        CleckPermission()       '       หาสิทธิ์การเข้าใช้

        ' ClearText runs last so the filter inputs start from their defaults, whatever the
        ' language file or the permission lookup changed.
        ClearText()
    End Sub
    ''' <summary>
    ''' Reads StartupPath\Language\&lt;form name&gt;.ns line by line. Each line is comma separated,
    ''' and its first field names the kind of entry and decides which shared helper applies it.
    ''' Without the file, the built-in captions and messages stay.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myFormname As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(myFormname) Then Exit Sub
        Using sr As StreamReader = File.OpenText(myFormname)
            Dim s As String
            Dim mx() As String
            Dim mobj As String
            ' The month list is emptied here, before any CMB line of the file is handled.
            ComboMonth.Items.Clear()
            s = sr.ReadLine
            Do Until s Is Nothing
                mx = Split(s, ",")
                mobj = Trim(mx(0))
                If mobj = "LAB" Or mobj = "BTN" Or mobj = "CHB" Or mobj = "TOT" Or mobj = "GRB" Or _
                   mobj = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mx)
                End If
                If mobj = "RBT" Then ShowLangRadio(Me, TabControl, mx)
                If mobj = "CMB" Then ShowLangCombo(Me, TabControl, mx)
                If mobj = "FRM" Then ShowLangForm(Me, mx)
                If mobj = "TST" Or mobj = "TSP" Then ShowLangToolStrip(Me, mx)
                If mobj = "MSG" Then
                    ' For MSG lines the second field is the message key; ShowLangMSG returns the
                    ' text that replaces the matching default.
                    If mx(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mx(1), mx)
                    If mx(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mx(1), mx)
                    If mx(1) = "DUP" Then mDupMsg = ShowLangMSG(mx(1), mx)
                    If mx(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mx(1), mx)
                    If mx(1) = "ERR" Then mErrorMsg = ShowLangMSG(mx(1), mx)
                End If
                s = sr.ReadLine
                ' Reading stops at end of file, because Trim of Nothing gives an empty string, or
                ' at the first blank line, so entries after a blank line are ignored.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
    ''' <summary>
    ''' Takes the command as Object so one helper serves all three provider command types through
    ''' late binding; a Nothing value is sent as an empty string.
    ''' </summary>
    Private Sub AddParam(ByVal mCmd As Object, ByVal mName As String, ByVal mValue As Object)
        If mValue Is Nothing Then mValue = ""
        mCmd.Parameters.AddWithValue(ParamName(mName), mValue)
    End Sub
    ''' <summary>
    ''' Adds Begin and End under the same non-blank tests PrintData uses to write the Roomcode
    ''' filter, and in that order, so the parameter count and order match the placeholders. Example:
    ''' Begin blank and End "B12" give one placeholder and one End parameter.
    ''' </summary>
    Private Sub AddRoomParams(ByVal mCmd As Object)
        If Trim(TxtBegin.Text).Length > 0 Then AddParam(mCmd, "Begin", TxtBegin.Text)
        If Trim(TxtEnd.Text).Length > 0 Then AddParam(mCmd, "End", TxtEnd.Text)
    End Sub
    ''' <summary>
    ''' Looks up this user's row for this form in Permission and applies its Canopen, Canprint and
    ''' Candesign flags; only the value "N" (after upper-casing) removes a right.
    ''' </summary>
    Private Sub CleckPermission()
        ' The connection and command created here are shared variables; PrintData later reuses
        ' this command object for its building lookups, so its type has to match the provider
        ' chosen here.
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

        Dim mSqlstr As String = ""
        Dim myForm As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlstr = "Select * From Permission Where Usercode=" & ParamName("Usercode") & " "
            mSqlstr = mSqlstr & "And Formname=" & ParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.Clear()
                AddParam(myCmd, "Usercode", myUserCode)
                AddParam(myCmd, "Formname", myForm)
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is tested; only the first matching row is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                '    *** Canprint, Candelete, Canedit, Canadd, Canopen
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' PrintData checks the same flags, which also covers the F5 and F6 keys that
                ' bypass these buttons.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                '   *** ไม่มีสิทธิ์เรียกดู
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any failure leaves the flags at their "Y" defaults.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets to the yearly electricity report with the current year and month, clears the room
    ''' range and hides the inputs that report does not use.
    ''' </summary>
    Private Sub ClearText()
        LbMonth.Visible = False
        LbYear.Visible = True
        ComboMonth.Visible = False
        ' Months map to zero-based indexes, e.g. March gives index 2, so the month list needs its
        ' twelve items in calendar order.
        ComboMonth.SelectedIndex = DateTime.Now.Month - 1
        TxtYear.Visible = True
        Dim myYear As Integer = DateTime.Now.Year
        TxtYear.Text = myYear
        ' In Thai mode the Gregorian year is shown in the Buddhist era: 2024 becomes 2567.
        ' PrintData converts it back before the yearly queries.
        If myLanguage = "TH" Then
            If myYear < 2500 Then TxtYear.Text = myYear + 543
        End If

        LbCodebegin.Visible = False
        LbCodeend.Visible = False
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Checking RadioButton1 raises its CheckedChanged handler when it was not already checked,
        ' which moves the year label and box into the yearly layout.
        RadioButton1.Checked = True
    End Sub
  
    Private Sub Frm_repmeter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            '        *** Enter like Tab
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            '   *** like down-arrow = tab 
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            '   *** like up-arrow = shift tab 
            SendKeys.SendWait("+{Tab}")
        End If
        ' Function keys mirror the toolbar: F4 clears, F5 previews, F6 designs and F9 closes; F5
        ' and F6 still go through PrintData's permission checks.
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        '   กดปุ่ม F6 
        If e.KeyCode = Keys.F6 Then PrintData("D")
        '*** F9 
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            ' F12 passes the caption through the shared SwitchMode helper and shows what it
            ' returns.
            Text = SwitchMode(Text)
        End If
        ' Because = binds tighter than And, this reads as Control held and the key being L.
        If e.Control And e.KeyCode = Keys.L Then
            '        *** Version SS
            If myVersion = "SS" Then Exit Sub
            ' The form name is passed to the language editor through the shared
            ' myFormParameterStrA before it opens modally.
            myFormParameterStrA = Me.Name
            Dim frm_language As New Frm_language
            frm_language.Location = New Point(129, 101)
            frm_language.ShowDialog()
        End If
    End Sub

    '*** กดปุ่ม Enter = KeyChar 13 = true
    Private Sub Frm_repmeter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is already turned into Tab in KeyDown; marking its character handled keeps it from
        ' also reaching the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    '   ปุ่มบนทูลบาร์
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' mChkprintdata "P" previews the report and any other value opens it in the designer; each
    ''' mode returns without a message when its permission flag is "N". Each radio button has its
    ''' own block that fills a DataSet and feeds it to its own template.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        '        *** New 
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim myReport As New Stimulsoft.Report.StiReport
        Dim mySqlstr As String = ""
        Dim myPath As String
        Dim myYear As Integer
        Dim myDataset As DataSet
        Dim cntrow As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Years above 2500 are taken as Buddhist era and 543 is subtracted, e.g. 2567 gives
            ' 2024; other values are used as Gregorian. A non-numeric year makes the conversion
            ' throw, which ends in the Catch below.
            myYear = TxtYear.Text
            If CInt(TxtYear.Text) > 2500 Then
                myYear = CInt(TxtYear.Text) - 543
            Else
                myYear = TxtYear.Text
            End If
            ' Yearly electricity summary: one row per Payitem, with units and money summed over
            ' View_electric rows whose Days fall in the chosen year.
            If RadioButton1.Checked = True Then
                mySqlstr = "Select Payitem,Sum(Electricmeterunit) As Electricmeterunits,Sum(Electricmoney) As Electricmoneys "
                mySqlstr = mySqlstr & " From View_electric "
                mySqlstr = mySqlstr & " Where Year(Days) =" & myYear & " "
                '        *** กลุ่ม
                mySqlstr = mySqlstr & " Group By Payitem "
                '        *** เรียง
                mySqlstr = mySqlstr & " Order By Payitem "
                ' The adapter and its select command are built for the same provider as the
                ' connection.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySqlstr, myConn)
                End Select

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_electric")

                ' The empty-result check applies only to preview; design mode opens the template
                ' even with no rows, so its layout can still be edited.
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_electric").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '            *** design report
                myPath = myReportPath & "\Rep_electricmeterbyyear.mrt"
                ' The template is loaded and compiled before its variables are set; the filter
                ' caption and header values are then passed by variable name.
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                myReport.Load(myPath)
                myReport.Compile()
                '            *** เงื่อนไขการเรียกดูข้อมูล
                myReport("Showcondition") = LbYear.Text & "  " & TxtYear.Text
                '            *** หัวรายงาน
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton1.Text
                '        ***
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Per-room electricity detail for the year. With both room codes the filter is a
            ' Between range, a single code gives an exact match on that code, and with none every
            ' room is included.
            If RadioButton2.Checked = True Then
                mySqlstr = "Select * From View_electric "
                mySqlstr = mySqlstr & " Where Year(Days) =" & myYear & " "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySqlstr = mySqlstr & " And Roomcode Between " & ParamName("Begin") & _
                        " AND " & ParamName("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySqlstr = mySqlstr & " And Roomcode = " & ParamName("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySqlstr = mySqlstr & " And Roomcode = " & ParamName("Begin") & " "
                End If
                '        *** เรียง
                mySqlstr = mySqlstr & " Order By Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySqlstr, myConn)
                End Select
                ' Parameters are added after the command is built and before Fill; AddRoomParams
                ' keeps their count and order in step with the placeholders written above.
                AddRoomParams(myAdapter.SelectCommand)

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_electric")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_electric").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '            *** design report
                myPath = myReportPath & "\Rep_electricmeterbyroomcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                myReport.Load(myPath)
                myReport.Compile()
                '            *** เงื่อนไขการเรียกดูข้อมูล
                myReport("Showcondition") = LbYear.Text & "  " & TxtYear.Text
                '            *** หัวรายงาน
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton2.Text
                '        ***
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Monthly electricity by building: joins header, detail and room rows for one Payitem
            ' and skips rooms with an empty building code. Builddes is first selected as a copy of
            ' Buildcode so that the column exists for the loop below to overwrite.
            If RadioButton3.Checked = True Then
                mySqlstr = " SELECT  Electricmeterhead.Payitem, Electricmeterdetail.Roomcode, Electricmeterdetail.Arcarddoc,"
                mySqlstr = mySqlstr & " Electricmeterdetail.OldElectricmeter,Electricmeterdetail.Electricmeter,Electricmeterdetail.Electricrate,  "
                mySqlstr = mySqlstr & " Electricmeterdetail.Electricmeterunit,Electricmeterdetail.Electricmoney, Roomcode.Buildcode , Roomcode.Buildcode As Builddes "
                mySqlstr = mySqlstr & " FROM (Electricmeterhead INNER JOIN "
                mySqlstr = mySqlstr & " Electricmeterdetail ON Electricmeterhead.Payitem = Electricmeterdetail.Payitem) INNER JOIN "
                mySqlstr = mySqlstr & " Roomcode ON Electricmeterdetail.Roomcode = Roomcode.Roomcode "
                mySqlstr = mySqlstr & " Where Electricmeterhead.Payitem = " & ParamName("Payitem") & " "
                mySqlstr = mySqlstr & " And Roomcode.Buildcode <>'' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySqlstr, myConn)
                End Select

                ' The Payitem key is the year box text as typed plus the first two characters of
                ' the month text, e.g. "2567" and a month text starting "03" give "2567-03"; no
                ' era conversion is applied to this key.
                AddParam(myAdapter.SelectCommand, "Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                myDataset = New DataSet
                ' The result keeps the table name View_electric even though it comes from the
                ' join, and the row count check and the loop below use that name.
                myAdapter.Fill(myDataset, "View_electric")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_electric").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '            *** design report
                For cntrow = 0 To myDataset.Tables("View_electric").Rows.Count - 1
                    ' Each row's building code is looked up in Buildcode one row at a time; a
                    ' found row's Builddes replaces the copied code, otherwise the column is set
                    ' to an empty string.
                    mySqlstr = "Select * From Buildcode Where Buildcode=" & ParamName("Buildcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Parameters.Clear()
                        AddParam(myCmd, "Buildcode", myDataset.Tables("View_electric").Rows(cntrow)("Buildcode"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDataset.Tables("View_electric").Rows(cntrow)("Builddes") = mySqldr.Item("Builddes")
                    Else
                        myDataset.Tables("View_electric").Rows(cntrow)("Builddes") = ""
                    End If
                    ' The reader is closed on every pass because the same connection and command
                    ' serve the next lookup, and a connection generally allows only one open
                    ' reader at a time.
                    mySqldr.Close()
                Next

                ' The filter caption for the monthly reports is the month label followed by the
                ' same year-month text used as the Payitem key.
                myPath = myReportPath & "\Rep_electricmeterbybuildcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                myReport.Load(myPath)
                myReport.Compile()
                '            *** เงื่อนไขการเรียกดูข้อมูล
                myReport("Showcondition") = LbMonth.Text & ":  " & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                '            *** หัวรายงาน
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton3.Text
                '        ***
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Water counterpart of the yearly electricity summary, summing Watermeterunit and
            ' Watermoney from View_water per Payitem.
            If RadioButton4.Checked = True Then
                mySqlstr = "Select Payitem,Sum(Watermeterunit) As Watermeterunits,Sum(Watermoney) As Watermoneys "
                mySqlstr = mySqlstr & " From View_water "
                mySqlstr = mySqlstr & " Where Year(Days) =" & myYear & " "
                '        *** กลุ่ม
                mySqlstr = mySqlstr & " Group By Payitem "
                '        *** เรียง
                mySqlstr = mySqlstr & " Order By Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySqlstr, myConn)
                End Select

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_water")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_water").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '            *** design report
                myPath = myReportPath & "\Rep_watermeterbyyear.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                myReport.Load(myPath)
                myReport.Compile()
                '            *** เงื่อนไขการเรียกดูข้อมูล
                myReport("Showcondition") = LbYear.Text & "  " & TxtYear.Text
                '            *** หัวรายงาน
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton4.Text
                '        ***
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Water counterpart of the per-room report, with the same Begin and End rules and
            ' parameters.
            If RadioButton5.Checked = True Then
                mySqlstr = "Select * From View_water "
                mySqlstr = mySqlstr & " Where Year(Days) =" & myYear & " "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySqlstr = mySqlstr & " And Roomcode Between " & ParamName("Begin") & _
                        " AND " & ParamName("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySqlstr = mySqlstr & " And Roomcode = " & ParamName("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySqlstr = mySqlstr & " And Roomcode = " & ParamName("Begin") & " "
                End If
                '        *** เรียง
                mySqlstr = mySqlstr & " Order By Payitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySqlstr, myConn)
                End Select
                AddRoomParams(myAdapter.SelectCommand)

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_water")

                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_water").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '            *** design report
                myPath = myReportPath & "\Rep_watermeterbyroomcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                myReport.Load(myPath)
                myReport.Compile()
                '            *** เงื่อนไขการเรียกดูข้อมูล
                myReport("Showcondition") = LbYear.Text & "  " & TxtYear.Text
                '            *** หัวรายงาน
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton5.Text
                '        ***
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Water counterpart of the monthly report by building; the Payitem key and the
            ' Builddes lookup follow the electricity block.
            If RadioButton6.Checked = True Then
                mySqlstr = " SELECT  Watermeterhead.Payitem, Watermeterdetail.Roomcode, Watermeterdetail.Arcarddoc, "
                mySqlstr = mySqlstr & " Watermeterdetail.OldWatermeter, Watermeterdetail.Watermeter, Watermeterdetail.Waterrate,  "
                mySqlstr = mySqlstr & " Watermeterdetail.Watermeterunit, Watermeterdetail.Watermoney, Roomcode.Buildcode , Roomcode.Buildcode As Builddes "
                mySqlstr = mySqlstr & " FROM (Watermeterhead INNER JOIN "
                mySqlstr = mySqlstr & " Watermeterdetail ON Watermeterhead.Payitem = Watermeterdetail.Payitem) INNER JOIN "
                mySqlstr = mySqlstr & " Roomcode ON Watermeterdetail.Roomcode = Roomcode.Roomcode "
                mySqlstr = mySqlstr & " Where Watermeterhead.Payitem = " & ParamName("Payitem") & " "
                mySqlstr = mySqlstr & " And Roomcode.Buildcode <>'' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySqlstr, myConn)
                End Select

                AddParam(myAdapter.SelectCommand, "Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "View_water")
                If mChkprintdata = "P" Then
                    If myDataset.Tables("View_water").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '            *** design report
                For cntrow = 0 To myDataset.Tables("View_water").Rows.Count - 1
                    mySqlstr = "Select * From Buildcode Where Buildcode=" & ParamName("Buildcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Parameters.Clear()
                        AddParam(myCmd, "Buildcode", myDataset.Tables("View_water").Rows(cntrow)("Buildcode"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDataset.Tables("View_water").Rows(cntrow)("Builddes") = mySqldr.Item("Builddes")
                    Else
                        myDataset.Tables("View_water").Rows(cntrow)("Builddes") = ""
                    End If
                    mySqldr.Close()
                Next

                myPath = myReportPath & "\Rep_watermeterbybuildcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.Vb
                myReport.Load(myPath)
                myReport.Compile()
                '            *** เงื่อนไขการเรียกดูข้อมูล
                myReport("Showcondition") = LbMonth.Text & ":  " & TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                '            *** หัวรายงาน
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton6.Text
                '        ***
                myReport.RegData(myDataset)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' On normal completion the connection is closed here; Finally closes it again, which
            ' has no effect on an already closed connection.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally also runs after the Exit Sub in the no-data paths, so the cursor is restored
            ' on every exit.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Yearly layout: the year label and box go to their left positions, the month list is hidden,
    ''' and the room range is hidden and cleared. Like the other five handlers it does not test
    ''' Checked, so it also runs when its button is unchecked; switching buttons runs two handlers.
    ''' </summary>
    Private Sub RadioButton01_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbYear.Location = New Point(591, 38)
        LbMonth.Visible = False
        TxtYear.Location = New Point(652, 34)
        ComboMonth.Visible = False

        LbCodebegin.Visible = False
        LbCodeend.Visible = False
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
    ''' Yearly layout with the room range inputs and lookup buttons shown; the range is cleared each
    ''' time so codes from an earlier choice are not reused.
    ''' </summary>
    Private Sub RadioButton02_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbYear.Location = New Point(591, 38)
        LbMonth.Visible = False
        TxtYear.Location = New Point(652, 34)
        ComboMonth.Visible = False

        LbCodebegin.Visible = True
        LbCodeend.Visible = True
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
    ''' Monthly layout: the year label and box move right to make room for the month list, which
    ''' becomes visible; the room range is hidden and cleared.
    ''' </summary>
    Private Sub RadioButton03_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbYear.Location = New Point(723, 36)
        LbMonth.Visible = True
        TxtYear.Location = New Point(756, 33)
        ComboMonth.Visible = True

        LbCodebegin.Visible = False
        LbCodeend.Visible = False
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
    ''' Same layout as RadioButton1, for the yearly water summary.
    ''' </summary>
    Private Sub RadioButton04_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbYear.Location = New Point(591, 38)
        LbMonth.Visible = False
        TxtYear.Location = New Point(652, 34)
        ComboMonth.Visible = False

        LbCodebegin.Visible = False
        LbCodeend.Visible = False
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
    ''' Same layout as RadioButton2, for the per-room water report.
    ''' </summary>
    Private Sub RadioButton05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbYear.Location = New Point(591, 38)
        LbMonth.Visible = False
        TxtYear.Location = New Point(652, 34)
        ComboMonth.Visible = False

        LbCodebegin.Visible = True
        LbCodeend.Visible = True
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
    ''' Same layout as RadioButton3, for the monthly water report by building.
    ''' </summary>
    Private Sub RadioButton06_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbYear.Location = New Point(723, 36)
        LbMonth.Visible = True
        TxtYear.Location = New Point(756, 33)
        ComboMonth.Visible = True

        LbCodebegin.Visible = False
        LbCodeend.Visible = False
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
    ''' Opens the room lookup only while a per-room report is chosen, then copies the shared
    ''' myFormParameterStrA into the Begin box when it is not blank; a blank value leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Or RadioButton5.Checked = True Then
            Dim frm_seekroomcode As New Frm_seekroomcode
            frm_seekroomcode.Location = New Point(129, 101)
            frm_seekroomcode.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same as BtnSeekbegin_Click, but fills the End box.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton2.Checked = True Or RadioButton5.Checked = True Then
            Dim frm_seekroomcode As New Frm_seekroomcode
            frm_seekroomcode.Location = New Point(129, 101)
            frm_seekroomcode.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub
End Class
