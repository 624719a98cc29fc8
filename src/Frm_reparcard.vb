' Builds customer-card reports from the Arcardhead table. The user picks one of eight report kinds
' with RadioButton1 to RadioButton8 and sets filters such as date range, card status, rent type,
' room range, tax type, nation code, occupation code or birth month; the report is then previewed
' or opened in the Stimulsoft designer. On load the form applies its language file, reads the
' user's permission row and resets the controls, which also fills the nation and occupation lists.
' The connection, command, reader and adapter globals are reused: each method that queries first
' creates a new connection for the provider chosen by myDatabasetype. Each radio button's
' CheckedChanged handler shows only the filter controls that its branch of PrintData reads.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports MySql.Data.MySqlClient

Public Class Frm_reparcard
    ''' <summary>
    ''' Permission flags. They default to "Y", so everything is allowed until CleckPermission reads
    ''' a Permission row. Only the exact value "N", after upper-casing, takes a right away.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default user messages. SetLanguage replaces them from MSG records in the language file.
    ''' mErrorMsg is always shown as a prefix to an exception's message.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' The order matters. The language file is applied first. Permissions are then read, which may
    ''' disable toolbar items. ClearText comes last because it selects items in combos that
    ''' SetLanguage may have cleared and refilled.
    ''' </summary>
    Private Sub Frm_reparcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()

        ' Taken after SetLanguage, so it holds whatever caption the language file left on the
        ' form.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder. Each line is a comma-separated
    ''' record whose first field is a tag, and the tag decides which helper applies the rest of the
    ''' record to controls, the form caption, toolstrip items or the message fields.
    ''' </summary>
    Private Sub SetLanguage()
        Dim vLanguageFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        ' With no language file, the designer texts, the combo items and the default messages stay
        ' as they are.
        If Not System.IO.File.Exists(vLanguageFilename) = True Then
            Exit Sub
        End If
        Dim vRec As String
        Dim vFields() As String
        Dim vTag As String
        Dim oFile As System.IO.StreamReader
        ' The four combos are emptied only when a file exists, so their items must then come from
        ' the file's CMB records. ClearText selects index 1 of ComboCardstatus and the current
        ' month's index of ComboMonth, so those lists need enough entries.
        ComboCardstatus.Items.Clear()
        ComboMonth.Items.Clear()
        ComboRenttype.Items.Clear()
        ComboTaxtype.Items.Clear()
        oFile = System.IO.File.OpenText(vLanguageFilename)
        Try
            vRec = oFile.ReadLine
            Do Until vRec Is Nothing
                ' A plain comma split: a text field in a record cannot itself contain a comma
                ' without shifting the fields after it.
                vFields = Split(vRec, ",")
                vTag = Trim(vFields(0))
                If vTag = "LAB" Or vTag = "BTN" Or vTag = "CHB" Or vTag = "TOT" _
                    Or vTag = "GRB" Or vTag = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, vFields)
                End If
                If vTag = "RBT" Then
                    ShowLangRadio(Me, Me.TabControl, vFields)
                End If

                If vTag = "CMB" Then
                    ShowLangCombo(Me, Me.TabControl, vFields)
                End If
                If vTag = "FRM" Then
                    myModule.ShowLangForm(Me, vFields)
                End If
                If vTag = "TST" Or vTag = "TSP" Then
                    myModule.ShowLangToolStrip(Me, vFields)
                End If

                If vTag = "MSG" Then
                    ' For MSG records the second field is the message key: WAN1, WAN2, DUP, NFD or
                    ' ERR. An unknown key is ignored and the default text stays.
                    If vFields(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(vFields(1), vFields)
                    If vFields(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(vFields(1), vFields)
                    If vFields(1) = "DUP" Then mDupMsg = ShowLangMSG(vFields(1), vFields)
                    If vFields(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(vFields(1), vFields)
                    If vFields(1) = "ERR" Then mErrorMsg = ShowLangMSG(vFields(1), vFields)
                End If
                vRec = oFile.ReadLine
                ' Reading stops at the first blank line, so any records after a blank line are
                ' never applied.
                If Trim(vRec).Length = 0 Then Exit Do
            Loop
            ' Closing here and disposing in Finally means the file is released even if a helper
            ' throws partway through the file.
            oFile.Close()
        Finally
            If Not oFile Is Nothing Then
                DirectCast(oFile, IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Creates the connection and command for the configured provider: 0 is OleDb, 1 is SQL Server
    ''' client and 2 is MySQL. Any other value leaves the globals as they were. The command created
    ''' here stays in myCmd and is later reused by PrintData's birthday branch.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim vSQLStr As String = ""
        Dim vFormname As String
        vFormname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Permissions are stored per user and per form, and the form's Name is the key, so
            ' renaming the form detaches it from its stored rows.
            vSQLStr = "Select * From Permission Where Usercode='" & SqlText(myUserCode) & "' "
            vSQLStr = vSQLStr & "And Formname='" & vFormname & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQLStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first returned row is used. If the user has no row for this form, HasRows
            ' is false and all three flags stay "Y".
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Disabling the toolbar items covers mouse use only. PrintData checks the same
                ' flags again, so the F5 and F6 shortcuts are blocked as well.
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False

                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If

            myConn.Close()
        Catch ex As Exception
            ' On any failure the flags keep their defaults and the user sees the error text; the
            ' form still opens.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()

    End Sub
    ''' <summary>
    ''' Puts the form back into the by-contract-date layout of RadioButton1, with both date pickers
    ''' set to today. ComboCardstatus index 1 is preselected: PrintData treats index 0 as no status
    ''' filter, so a fresh form filters by the second status entry. For ComboMonth, the current
    ''' month minus one is the item index; in March, for example, index 2 is chosen, so the list
    ''' must start at January.
    ''' </summary>
    Private Sub ClearText()
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        ComboCardstatus.SelectedIndex = 1
        ComboMonth.Visible = False : ComboMonth.SelectedIndex = Date.Now.Month - 1
        ComboRenttype.Visible = False : ComboRenttype.SelectedIndex = 0
        LbBegindays.Visible = True : LbEndday.Visible = True
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False : ComboTaxtype.SelectedIndex = 0
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        TxtBeginday.DateTime = Date.Now : TxtEndday.DateTime = Date.Now
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ProgressBar.Visible = False : ProgressBar.Value = 0

        ' Checking RadioButton1 raises its handler only if it was not already checked. The
        ' visibility lines above therefore set the same layout directly either way.
        RadioButton1.Checked = True
        ' Both code lists are reloaded on every clear, and each loader opens and closes its own
        ' connection.
        SetNationcode()
        SetOcccode()
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up moves back with Shift+Tab. F4
    ''' clears the form, F5 previews, F6 opens the designer, F9 closes the form and F12 passes the
    ''' caption through SwitchMode.
    ''' </summary>
    Private Sub Frm_reparcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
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
        If e.KeyCode = Keys.F9 Then Me.Close()

        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' In VB the = comparison binds tighter than And, so this reads as Control held and the key
        ' is L. The language editor gets this form's name through the shared myFormParameterStrA
        ' global, and it is not offered when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim ap As New Frm_language
                ap.Location = New Point(129, 101)
                ap.ShowDialog()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Enter is marked handled here because KeyDown has already turned it into a Tab. Without this
    ''' the key would still be processed as a character.
    ''' </summary>
    Private Sub Frm_reparcard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report. Any other value opens the Stimulsoft designer, and each mode is
    ''' refused silently when its flag is "N". A new connection is created here but myCmd is not, so
    ''' the birthday branch depends on a command left by an earlier CleckPermission, SetNationcode
    ''' or SetOcccode call. Each radio button has its own independent If block below; with one
    ''' button checked, one report is built.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' One report object is shared by whichever branch runs. Each branch loads its own .mrt
        ' layout into it.
        Dim rpt As New Stimulsoft.Report.StiReport
        Dim vSQLStr As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If RadioButton1.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                ' Both ends of the BETWEEN come from the date pickers through SeekDate. A begin
                ' date later than the end date simply returns no rows.
                vSQLStr = vSQLStr & " Where Contractday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Index 0 of the status combo means every status. Otherwise the first character of
                ' the item text is the code; an item whose text starts with "X" adds Cardstatus =
                ' 'X'.
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                ' The table name given to Fill, "Arcardhead", is the data source name that RegData
                ' later exposes to the report layout.
                myAdapter.Fill(mDataSet, "Arcardhead")
                ' The empty-result check applies only to preview. The designer opens even with no
                ' rows, so a layout can still be edited.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbyday.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                ' Compile comes before the variables are set. The indexer assignments below then
                ' fill the compiled report's variables: status, a text describing the filter,
                ' company name and phone, the printing user and the chosen radio button's caption
                ' as title.
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbBegindays.Text & ":" & TxtBeginday.Text & "-" & LbEndday.Text & ":" & TxtEndday.Text

                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton1.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If
            If RadioButton2.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                ' The rent type code is the first character of the selected ComboRenttype item.
                ' This branch has no date condition.
                vSQLStr = vSQLStr & " Where Renttype = '" & Mid(ComboRenttype.Text, 1, 1) & "' "
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                ' The same pattern as the date branch, but with the rent-type layout and a
                ' condition text built from the rent-type label and the full combo text.
                Dim mFilename As String = myReportPath & "\Rep_arcardbyrenttype.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbRenttype.Text & ": " & ComboRenttype.Text
                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton2.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If
            If RadioButton3.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                ' The room-code branch starts from the same contract-date range as RadioButton1
                ' and narrows it by room.
                vSQLStr = vSQLStr & " Where Contractday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both boxes filled gives a BETWEEN range. A single filled box gives equality on
                ' that one value: begin "A101" with an empty end gives Roomcode = 'A101'. With
                ' both boxes empty there is no room condition at all. Values pass through SqlText
                ' so quotes in them are escaped.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    vSQLStr = vSQLStr & " And Roomcode Between '" & SqlText(TxtBegin.Text) & "' AND '" & SqlText(TxtEnd.Text) & "' "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    vSQLStr = vSQLStr & " And Roomcode = '" & SqlText(TxtEnd.Text) & "' "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    vSQLStr = vSQLStr & " And Roomcode = '" & SqlText(TxtBegin.Text) & "' "
                End If
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbyroomcode.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                ' The condition text joins the date range and the room range with four spaces,
                ' using whatever is in the room boxes even when they are empty.
                rpt("Showcondition") = LbBegindays.Text & ":" & TxtBeginday.Text & "-" & LbEndday.Text _
                    & ":" & TxtEndday.Text & "    " _
                    & LbRoombegin.Text & ":" & TxtBegin.Text & "-" & LbRoomend.Text & ":" & TxtEnd.Text

                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton3.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If
            If RadioButton4.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                ' The tax type code is the first character of the selected ComboTaxtype item,
                ' which ClearText resets to index 0.
                vSQLStr = vSQLStr & " Where Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbytaxtype.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbTaxtype.Text & ":" & ComboTaxtype.Text

                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton4.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If
            If RadioButton5.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                ' This always-true base condition gives the query a WHERE, so each optional filter
                ' below can start with And. It also leaves out rows whose document number is
                ' empty.
                vSQLStr = vSQLStr & " Where Arcarddoc <> '' "
                ' Index 0 is the "ALL" entry that SetNationcode puts first, so only a real code
                ' adds a filter. The code text is escaped with SqlText.
                If ComboNationcode.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Nationcode = '" & SqlText(ComboNationcode.Text) & "' "
                End If
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbynationcode.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbNationcode.Text & ":" & ComboNationcode.Text

                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton5.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If
            If RadioButton6.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                vSQLStr = vSQLStr & " Where Arcarddoc <> '' "
                ' The same scheme as the nation filter, using the "ALL" entry that SetOcccode adds
                ' at index 0.
                If ComboOcccode.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Occcode = '" & SqlText(ComboOcccode.Text) & "' "
                End If
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbyocccode.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbOcccode.Text & ":" & ComboOcccode.Text

                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton6.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If

            If RadioButton7.Checked = True Then
                vSQLStr = "Select * From Arcardhead "
                ' Selects by contract end date rather than contract date, and only rows whose
                ' Checkendday is 'Y'.
                vSQLStr = vSQLStr & " Where Enddaycontract Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                vSQLStr = vSQLStr & " And Checkendday = 'Y' "
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " And Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbyenddaycontract.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbBegindays.Text & ":" & TxtBeginday.Text & "-" & LbEndday.Text _
                    & ":" & TxtEndday.Text

                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton7.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If
            ' Birthday report. It lists card holders and, from each card's occupants, other people
            ' whose birth month matches ComboMonth. No row can have this placeholder document
            ' number, so the first query returns no rows. Its only job is to give mDataSet an
            ' empty Arcardhead table with exactly these columns, which serves as the container for
            ' the rows built below.
            If RadioButton8.Checked = True Then
                vSQLStr = "Select Roomcode,Arcarddoc,Contractday,Doccode,Doctitle,Docname,Doctel,Docbirthday,Docaddr1,Docaddr2, "
                vSQLStr = vSQLStr & " Doctel,Docemail,Taxtype,Watertype,Electrictype,Totalinsuremoney,Rentmoney,Cardstatus "
                vSQLStr = vSQLStr & " From Arcardhead "
                vSQLStr = vSQLStr & " Where Arcarddoc = 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSet As New DataSet

                myAdapter.Fill(mDataSet, "Arcardhead")

                ' All cards, optionally by status, are the candidates checked one by one below.
                ' With the "all statuses" choice there is no WHERE at all.
                vSQLStr = "Select * From Arcardhead "
                If ComboCardstatus.SelectedIndex > 0 Then
                    vSQLStr = vSQLStr & " Where Cardstatus = '" & Mid(ComboCardstatus.Text, 1, 1) & "' "
                End If
                vSQLStr = vSQLStr & " Order By Roomcode,Arcarddoc "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                End Select

                Dim mDataSetA As New DataSet

                myAdapter.Fill(mDataSetA, "Arcardhead")

                ' The progress bar counts cards, one step per card of mDataSetA.
                ProgressBar.Maximum = mDataSetA.Tables("Arcardhead").Rows.Count
                ProgressBar.Value = 0
                For k As Integer = 0 To mDataSetA.Tables("Arcardhead").Rows.Count - 1
                    ' Re-reads the card and keeps it only if the holder's birthday text contains
                    ' "/MM/". MM is the first two characters of the ComboMonth item, so an item
                    ' starting "03" matches '%/03/%'. This assumes birthdays are stored as text
                    ' with the month between slashes.
                    vSQLStr = " Select * From Arcardhead Where Arcarddoc='" & SqlText(mDataSetA.Tables("Arcardhead").Rows(k)("Arcarddoc")) & "' "
                    vSQLStr = vSQLStr & " And Docbirthday Like '%/" & Mid(ComboMonth.Text, 1, 2) & "/%' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vSQLStr
                        .Connection = myConn
                        ' This reuses the shared command. The reader must be closed (mySqldr.Close
                        ' below) before the next ExecuteReader or adapter fill runs on the same
                        ' connection.
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' Only the first matching row is copied. Rows are created from mDataSet's
                    ' table, so only the columns listed in the placeholder query exist, and
                    ' assigning any other column name would throw.
                    If mySqldr.HasRows = True Then
                        Dim vNewRow As DataRow
                        vNewRow = mDataSet.Tables("Arcardhead").NewRow
                        vNewRow("Roomcode") = mySqldr.Item("Roomcode")
                        vNewRow("Arcarddoc") = mySqldr.Item("Arcarddoc")
                        vNewRow("Contractday") = mySqldr.Item("Contractday")
                        vNewRow("Docbirthday") = mySqldr.Item("Docbirthday")
                        vNewRow("Doccode") = mySqldr.Item("Doccode")
                        vNewRow("Doctitle") = mySqldr.Item("Doctitle")
                        vNewRow("Docname") = mySqldr.Item("Docname")
                        vNewRow("Doctitle") = mySqldr.Item("Doctitle")
                        vNewRow("Docaddr1") = mySqldr.Item("Docaddr1")
                        vNewRow("Docaddr2") = mySqldr.Item("Docaddr2")
                        vNewRow("Doctel") = mySqldr.Item("Doctel")
                        vNewRow("Docemail") = mySqldr.Item("Docemail")
                        vNewRow("Taxtype") = mySqldr.Item("Taxtype")
                        vNewRow("Watertype") = mySqldr.Item("Watertype")
                        vNewRow("Electrictype") = mySqldr.Item("Electrictype")
                        vNewRow("Totalinsuremoney") = mySqldr.Item("Totalinsuremoney")
                        vNewRow("Rentmoney") = mySqldr.Item("Rentmoney")
                        vNewRow("Cardstatus") = mySqldr.Item("Cardstatus")
                        mDataSet.Tables("Arcardhead").Rows.Add(vNewRow)
                    End If
                    mySqldr.Close()

                    vSQLStr = "Select * From Arcardinroom "
                    ' Loads every occupant linked to this card from Arcardinroom. Each occupant is
                    ' matched by Arcode against the Arcode table.
                    vSQLStr = vSQLStr & " Where Arcarddoc ='" & SqlText(mDataSetA.Tables("Arcardhead").Rows(k)("Arcarddoc")) & "' "
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(vSQLStr, myConn)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(vSQLStr, myConn)
                        Case 2
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(vSQLStr, myConn)
                    End Select

                    Dim mDataSetB As New DataSet

                    myAdapter.Fill(mDataSetB, "Arcardinroom")

                    For j As Integer = 0 To mDataSetB.Tables("Arcardinroom").Rows.Count - 1
                        ' Occupants whose Arcode equals the card's Doccode are skipped, because
                        ' that person is the holder already tested through Docbirthday above.
                        If mDataSetA.Tables("Arcardhead").Rows(k)("Doccode") <> mDataSetB.Tables("Arcardinroom").Rows(j)("Arcode") Then
                            vSQLStr = " Select * From Arcode Where Arcode='" & SqlText(mDataSetB.Tables("Arcardinroom").Rows(j)("Arcode")) & "' "
                            ' The month test is the same as for the holder, applied to Arbirthday.
                            vSQLStr = vSQLStr & " And Arbirthday Like '%/" & Mid(ComboMonth.Text, 1, 2) & "/%' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = vSQLStr
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                Dim vNewRow As DataRow
                                vNewRow = mDataSet.Tables("Arcardhead").NewRow
                                ' The row combines the card's room, document, date and type fields
                                ' with the occupant's personal details mapped onto the Doc*
                                ' columns, so the report layout treats holders and occupants
                                ' alike.
                                vNewRow("Roomcode") = mDataSetA.Tables("Arcardhead").Rows(k)("Roomcode")
                                vNewRow("Arcarddoc") = mDataSetA.Tables("Arcardhead").Rows(k)("Arcarddoc")
                                vNewRow("Contractday") = mDataSetA.Tables("Arcardhead").Rows(k)("Contractday")
                                vNewRow("Docbirthday") = mySqldr.Item("Arbirthday")
                                vNewRow("Doccode") = mySqldr.Item("Arcode")
                                vNewRow("Doctitle") = mySqldr.Item("Artitle")
                                vNewRow("Docname") = mySqldr.Item("Arname")
                                vNewRow("Docaddr1") = mySqldr.Item("Araddr1")
                                vNewRow("Docaddr2") = mySqldr.Item("Araddr2")
                                vNewRow("Doctel") = mySqldr.Item("Artel")
                                vNewRow("Docemail") = mySqldr.Item("Aremail")
                                vNewRow("Taxtype") = mDataSetA.Tables("Arcardhead").Rows(k)("Taxtype")
                                vNewRow("Watertype") = mDataSetA.Tables("Arcardhead").Rows(k)("Watertype")
                                vNewRow("Electrictype") = mDataSetA.Tables("Arcardhead").Rows(k)("Electrictype")
                                ' Occupant rows carry zero deposit and rent. The card's amounts
                                ' appear only on the holder's row, and only when the holder's own
                                ' birthday matched.
                                vNewRow("Totalinsuremoney") = 0
                                vNewRow("Rentmoney") = 0
                                vNewRow("Cardstatus") = mDataSetA.Tables("Arcardhead").Rows(k)("Cardstatus")
                                mDataSet.Tables("Arcardhead").Rows.Add(vNewRow)
                            End If
                            mySqldr.Close()
                        End If
                    Next
                    ProgressBar.Value = k
                Next
                ' Forces the bar to full: inside the loop the value is set to the zero-based index
                ' k, which ends one short of the maximum.
                ProgressBar.Value = ProgressBar.Maximum
                ' The emptiness check comes only after all cards have been scanned, because the
                ' result table starts empty and grows row by row.
                If mChkprintdata = "P" Then
                    If mDataSet.Tables("Arcardhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim mFilename As String = myReportPath & "\Rep_arcardbybirthday.mrt"
                rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                rpt.Load(mFilename)
                rpt.Compile()

                rpt("Cardstatus") = LbCardstatus.Text & ": " & Mid(ComboCardstatus.Text, 1, 1)
                rpt("Showcondition") = LbMonth.Text & ":" & ComboMonth.Text
                rpt("Companyname") = myCompanyName
                rpt("Companytel") = myCompanyTel
                rpt("Printname") = myUserName
                rpt("Showtitle") = RadioButton8.Text
                rpt.RegData(mDataSet)
                If mChkprintdata = "P" Then
                    rpt.Show()
                Else
                    rpt.Design()
                End If
            End If

            ' The Finally block closes the connection again and restores the cursor. It also runs
            ' on the early Exit Sub paths and after errors such as a missing .mrt file.
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into text for embedding inside single quotes. Convert.ToString gives "" for
    ''' DBNull, and each ' becomes ''. For MySQL (type 2) backslashes are doubled first, because
    ''' MySQL treats them as escapes in string literals. For example, O'Neil becomes O''Neil, and
    ''' C:\a becomes C:\\a on MySQL only.
    ''' </summary>
    Private Function SqlText(ByVal vValue As Object) As String
        Dim vText As String = Convert.ToString(vValue)
        If myDatabasetype = 2 Then vText = vText.Replace("\", "\\")
        Return vText.Replace("'", "''")
    End Function

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The room lookup opens only in room-range mode. Its result comes back through the shared
    ''' myFormParameterStrA global, so any non-empty value left there is copied into the box, and an
    ''' empty value leaves the box unchanged.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton3.Checked = True Then
            Dim f As New Frm_seekroomcode
            f.Location = New Point(129, 101)
            f.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' The same as the begin button, but it fills the end of the room range.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton3.Checked = True Then
            Dim f As New Frm_seekroomcode
            f.Location = New Point(129, 101)
            f.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnRefNationcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefNationcode.Click
        SetNationcode()
    End Sub
    ''' <summary>
    ''' Fills ComboNationcode from the Nationcode table in ascending order. The first block creates
    ''' the command, and the second block replaces the connection with the one that is actually
    ''' opened.
    ''' </summary>
    Private Sub SetNationcode()
        Dim vSQLStr As String = ""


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

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            vSQLStr = "Select * From Nationcode Order by Nationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQLStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboNationcode.Items.Clear()
            ' "ALL" is always added first, at index 0, which is the value PrintData reads as no
            ' nation filter. Real codes therefore start at index 1.
            ComboNationcode.Items.Add("ALL")

            Do While mySqldr.Read = True
                ComboNationcode.Items.Add(mySqldr.Item("Nationcode"))
            Loop
            mySqldr.Close()
            ' The list always holds at least "ALL", so the count test always passes and the filter
            ' resets to "ALL" after each reload.
            If ComboNationcode.Items.Count > 0 Then ComboNationcode.SelectedIndex = 0
            myConn.Close()

        Catch ex As Exception
            ' On failure the list may hold only "ALL", or only the codes read before the error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub BtnRefOcccode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefOcccode.Click
        SetOcccode()
    End Sub
    ''' <summary>
    ''' Fills ComboOcccode from the Occcode table in the same way as SetNationcode. "ALL" goes at
    ''' index 0 and is selected after each reload.
    ''' </summary>
    Private Sub SetOcccode()
        Dim vSQLStr As String = ""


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

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            vSQLStr = "Select * From Occcode Order by Occcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQLStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboOcccode.Items.Clear()
            ComboOcccode.Items.Add("ALL")

            Do While mySqldr.Read = True
                ComboOcccode.Items.Add(mySqldr.Item("Occcode"))
            Loop
            mySqldr.Close()
            If ComboOcccode.Items.Count > 0 Then ComboOcccode.SelectedIndex = 0
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Each handler sets the full visibility layout for its report kind. None of them reads
    ''' Checked, so each one also runs when its button is being unchecked. This layout shows only
    ''' the card status and the date range.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbBegindays.Visible = True : LbEndday.Visible = True
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ComboMonth.Visible = False : ComboRenttype.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Rent-type layout: the card status and the rent type combo are shown, and the dates are
    ''' hidden.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = True
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbBegindays.Visible = False : LbEndday.Visible = False
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ComboMonth.Visible = False : ComboRenttype.Visible = True
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Room-range layout: the date range plus the two room boxes and their lookup buttons. The room
    ''' boxes are emptied each time.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = True : LbRoomend.Visible = True
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbBegindays.Visible = True : LbEndday.Visible = True
        TxtBegin.Visible = True : TxtEnd.Visible = True : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        BtnSeekbegin.Visible = True : BtnSeekend.Visible = True
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ComboMonth.Visible = False : ComboRenttype.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Tax-type layout: the card status and the tax type combo. Unlike the other handlers, this one
    ''' does not empty the room boxes.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbBegindays.Visible = False : LbEndday.Visible = False
        TxtBegin.Visible = False : TxtEnd.Visible = False
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = True : ComboTaxtype.Visible = True
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ComboMonth.Visible = False : ComboRenttype.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Nation layout: the nation combo and its reload button are shown next to the card status.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = True : LbOcccode.Visible = False
        LbBegindays.Visible = False : LbEndday.Visible = False
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = True : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = True : ComboOcccode.Visible = False
        ComboMonth.Visible = False : ComboRenttype.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Occupation layout: the occupation combo and its reload button are shown next to the card
    ''' status.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = True
        LbBegindays.Visible = False : LbEndday.Visible = False
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = True
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = True
        ComboMonth.Visible = False : ComboRenttype.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Contract-end layout: the same visible controls as RadioButton1. PrintData applies the dates
    ''' to Enddaycontract instead.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = False : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbBegindays.Visible = True : LbEndday.Visible = True
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = True : TxtEndday.Visible = True
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ComboMonth.Visible = False : ComboRenttype.Visible = False
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' Birthday layout: the month combo is shown. This is the only layout that shows the progress
    ''' bar, which PrintData advances while scanning cards.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbCardstatus.Visible = True : ComboCardstatus.Visible = True
        LbMonth.Visible = True : LbRenttype.Visible = False
        LbBegincard.Visible = False : LbEndcard.Visible = False
        LbRoombegin.Visible = False : LbRoomend.Visible = False
        LbNationcode.Visible = False : LbOcccode.Visible = False
        LbBegindays.Visible = False : LbEndday.Visible = False
        TxtBegin.Visible = False : TxtEnd.Visible = False : TxtBegin.Text = "" : TxtEnd.Text = ""
        TxtBeginday.Visible = False : TxtEndday.Visible = False
        BtnSeekbegin.Visible = False : BtnSeekend.Visible = False
        BtnRefNationcode.Visible = False : BtnRefOcccode.Visible = False
        LbTaxtype.Visible = False : ComboTaxtype.Visible = False
        ComboNationcode.Visible = False : ComboOcccode.Visible = False
        ComboMonth.Visible = True : ComboRenttype.Visible = False
        ProgressBar.Visible = True

    End Sub
End Class
