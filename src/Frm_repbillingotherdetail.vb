''' <summary>
''' A report form that shows or designs Stimulsoft reports for billing rows in the View_billing
''' view, filtered by a date range plus one extra condition picked with seven radio buttons. On load
''' it applies the language file, reads this user's print and design rights from the Permission
''' table, then resets the inputs. Each radio handler shows only the inputs its mode uses. The
''' toolbar buttons and the F5 and F6 keys both go through PrintData, which builds the SQL, fills a
''' DataSet and binds it to a report template. The database connection, command and adapter live in
''' myModule and are replaced per call.
''' </summary>
Public Class Frm_repbillingotherdetail
    ''' <summary>
    ''' Rights default to "Y" and keep that value when no Permission row exists for this user and
    ''' form; CleckPermission overwrites them with the upper-cased column values, and PrintData
    ''' tests only for "N".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Filled in Load after SetLanguage runs, so it holds the translated form title rather than the
    ''' designer's one.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts; SetLanguage replaces them from MSG lines in the language file, and
    ''' mErrorMsg is the prefix put before an exception message in both error boxes.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    ''' <summary>
    ''' The order matters: the language file is created or updated first, then applied. The title is
    ''' saved after translation, and permissions are read before ClearText sets up the default
    ''' layout.
    ''' </summary>
    Private Sub Frm_repbillotherdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myModule.CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder as comma-separated lines. The
    ''' first field is a tag that picks the myModule helper applying the rest of the line. Reading
    ''' stops at end of file or at the first blank line.
    ''' </summary>
    Private Sub SetLanguage()
        Dim FileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' No language file means the designer texts and the default messages above stay in use.
        If Not IO.File.Exists(FileName) Then Exit Sub
        Using fs As IO.StreamReader = IO.File.OpenText(FileName)
            ' The tax-type list is emptied before the file is read, so any entries come only from
            ' what the CMB lines put back.
            ComboTaxtype.Items.Clear()
            Dim data As String = fs.ReadLine
            Do Until data Is Nothing
                ' Fields are trimmed only for the tag; the other fields go to the helpers exactly
                ' as split.
                Dim ss() As String = Split(data, ",")
                Dim strTag As String = Trim(ss(0))
                ' Labels, buttons, check boxes, tooltips, group boxes and tab pages all share one
                ' helper that also gets the ToolTip component.
                If strTag = "LAB" Or strTag = "BTN" Or strTag = "CHB" Or strTag = "TOT" Or strTag = "GRB" Or strTag = "TAB" Then
                    myModule.ShowLangText(Me, TabControl, ToolTip, ss)
                End If

                If strTag = "RBT" Then
                    myModule.ShowLangRadio(Me, TabControl, ss)
                End If
                If strTag = "CMB" Then
                    myModule.ShowLangCombo(Me, TabControl, ss)
                End If

                If strTag = "FRM" Then myModule.ShowLangForm(Me, ss)
                If strTag = "TST" Or strTag = "TSP" Then myModule.ShowLangToolStrip(Me, ss)
                ' For MSG lines the second field names which message to replace (WAN1, WAN2, DUP,
                ' NFD, ERR); any other key is ignored.
                If strTag = "MSG" Then
                    If ss(1) = "WAN1" Then mWarningMsg1 = myModule.ShowLangMSG(ss(1), ss)
                    If ss(1) = "WAN2" Then mWarningMsg2 = myModule.ShowLangMSG(ss(1), ss)
                    If ss(1) = "DUP" Then mDupMsg = myModule.ShowLangMSG(ss(1), ss)
                    If ss(1) = "NFD" Then mNotFoundMsg = myModule.ShowLangMSG(ss(1), ss)
                    If ss(1) = "ERR" Then mErrorMsg = myModule.ShowLangMSG(ss(1), ss)
                End If
                data = fs.ReadLine
                ' The next line is checked before the loop test, so a whitespace-only line jumps
                ' out to AA, and any lines after it are never applied.
                If Not data Is Nothing Then
                    If Trim(data).Length = 0 Then GoTo AA
                End If
            Loop
AA:
            fs.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Builds a fresh connection and command of the provider type chosen by myDatabasetype (0
    ''' OleDb, 1 SQL Server, 2 MySQL). It then reads one Permission row for the current user and
    ''' this form's Name, and disables the print or design toolbar items whose right is "N".
    ''' </summary>
    Private Sub CleckPermission()
        ' Any other database type leaves myConn and myCmd as they were, so the code below works on
        ' whatever objects myModule already holds.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySQL As String = ""
        Dim myFormname As String = Me.Name
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' Keyed by Me.Name, so renaming the form changes which Permission row is found.
            mySQL = "Select * From Permission Where Usercode='" & myModule.myUserCode & "' "
            mySQL &= "And Formname='" & myFormname & "'"
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myModule.myConn
                myModule.mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read; if there are several, the rest are ignored.
            ' With no row HasRows is False and every right stays "Y".
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = True Then
                mCanopen = myModule.mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = myModule.mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = myModule.mySqldr.Item("Candesign").ToString.ToUpper
                ' Only the toolbar items are disabled here. The F5 and F6 keys reach PrintData
                ' directly, which repeats the same "N" checks itself.
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                Else
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                Else
                End If
                If mCanopen = "N" Then
                    myModule.myConn.Close()
                Else
                End If
            End If
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
        End Try
    End Sub

    Private Function ParamMark(ByVal name As String) As String
        If myModule.myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    Private Sub AddFilterParameters()
        If Trim(TxtBegin.Text).Length > 0 Then myModule.myAdapter.SelectCommand.Parameters.AddWithValue(ParamMark("Begin"), TxtBegin.Text)
        If Trim(TxtEnd.Text).Length > 0 Then myModule.myAdapter.SelectCommand.Parameters.AddWithValue(ParamMark("End"), TxtEnd.Text)
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to mode 1: only the two date pickers are shown and both are set to today.
    ''' The range boxes are hidden and emptied, and the progress bar is hidden and zeroed.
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
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        ' Assumes the tax-type combo holds at least one item by this point, as index 0 is selected
        ' unconditionally.
        ComboTaxtype.SelectedIndex = 0
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False

        ProgressBar.Visible = False
        ProgressBar.Value = 0

        ' Set last; if another mode was selected this raises the CheckedChanged handlers, which
        ' apply the same mode-1 layout again.
        RadioButton1.Checked = True
    End Sub
    ''' <summary>
    ''' Form-level shortcuts. Enter and Down move focus forward by sending Tab, and Up sends
    ''' Shift+Tab. F4 clears, F5 shows the report, F6 opens the designer and F9 closes the form. F12
    ''' changes the title through myModule.SwitchMode.
    ''' </summary>
    Private Sub Frm_repbillingotherdetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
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
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = myModule.SwitchMode(Me.Text)
        End If
        ' Ctrl+L opens the language editor for this form, except when myVersion is "SS"; the form
        ' name is passed to it through the shared myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myModule.myVersion <> "SS" Then
                myModule.myFormParameterStrA = Me.Name
                Dim myForm As New Frm_language
                myForm.Location = New Point(129, 101)
                myForm.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the Enter character as handled, so after KeyDown has turned it into a Tab the focused
    ''' control does not also process it.
    ''' </summary>
    Private Sub Frm_repbillingotherdetail_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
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
    ''' Shows ("P") or designs (any other value, "D" from the callers) the report for the checked
    ''' mode. It returns at once if the matching right is "N". It opens a new connection and, for
    ''' each checked radio button, builds the SQL, fills View_billing and loads the mode's .mrt
    ''' file. It then sets the report variables and calls Show or Design.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        ' Only the connection is replaced here; each mode block below creates its own adapter and
        ' command on it.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim Myrep As New Stimulsoft.Report.StiReport
        Dim myDs As DataSet
        Dim mySQL As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' Mode 1: unbilled rows ('N') of reference document type '2' within the date range,
            ' ordered by day and document number.
            If RadioButton1.Checked = True Then
                mySQL = "Select * From View_billing "
                ' Only the date part of each picker is used, formatted for the SQL text by
                ' myModule.SeekDate. Between includes both ends, so the same day in both pickers
                ' selects that single day.
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                mySQL &= " And Billingstatus= 'N' "
                mySQL &= " And Refdoctype= '2' "
                mySQL &= " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                myDs = New DataSet
                ' The table is named View_billing in the DataSet; the report templates are bound
                ' through RegData to this DataSet, and the row-count check below reads the table
                ' by this name.
                myModule.myAdapter.Fill(myDs, "View_billing")
                ' An empty result stops only the print path. In design mode the designer still
                ' opens with an empty table, so a template can be edited without matching data.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                ' Each mode has its own template file under myReportPath; a missing file raises an
                ' exception that the Catch below shows with mErrorMsg.
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbyday.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                ' The variables below are assigned after Compile, so they go to the compiled
                ' report instance that Show or Design then displays.
                Myrep.Compile()
                ' Showcondition is a printed summary of the filter, built from the visible labels
                ' and the raw text of the inputs.
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton1.Text
                Myrep.RegData(myDs)
                ' Show opens the viewer and Design opens the report designer; both are given the
                ' same loaded report and data.
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            If RadioButton2.Checked = True Then
                mySQL = "Select * From View_billing "
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Mode 2 filters by room code. Both boxes filled gives an inclusive Between range.
                ' Only one box filled matches that value exactly. Both empty adds no room
                ' condition. The same tests drive AddFilterParameters, so the markers and
                ' parameters stay in step.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Roomcode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Roomcode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL &= " And Roomcode = " & ParamMark("Begin") & " "
                End If
                mySQL &= " And Billingstatus= 'N' "
                mySQL &= " And Refdoctype= '2' "
                mySQL &= " Order By Roomcode,Days,Docno,Arcarddoc,Payitem "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                ' Called only in the modes that can emit Begin or End markers (2, 3, 4 and 7);
                ' modes 1, 5 and 6 have no markers and add no parameters.
                AddFilterParameters()
                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                ' The room-code summary adds the room labels and both range boxes, even when one
                ' of them is empty.
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbyroomcode.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                Myrep.Compile()
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & " " & LbRoombegin.Text & "  " & TxtBegin.Text & "  " & LbRoomend.Text & "  " & TxtEnd.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton2.Text
                Myrep.RegData(myDs)
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            If RadioButton3.Checked = True Then
                mySQL = "Select * From View_billing "
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Mode 3 uses the same one-or-two-value rule as mode 2, applied to Arcarddoc.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Arcarddoc Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Arcarddoc = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL &= " And Arcarddoc = " & ParamMark("Begin") & " "
                End If
                mySQL &= " And Billingstatus= 'N' "
                mySQL &= " And Refdoctype= '2' "
                mySQL &= " Order By Arcarddoc,Roomcode,Payitem "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                AddFilterParameters()
                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbyarcarddoc.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                Myrep.Compile()
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & " " & LbBegincard.Text & "  " & TxtBegin.Text & "  " & LbEndcard.Text & "  " & TxtEnd.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton3.Text
                Myrep.RegData(myDs)
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            ' Mode 4 applies the range rule to the Doccode column and sorts by Arcarddoc, Roomcode
            ' and Payitem.
            If RadioButton4.Checked = True Then
                mySQL = "Select * From View_billing "
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Doccode Between " & ParamMark("Begin") & " AND " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Doccode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL &= " And Doccode = " & ParamMark("Begin") & " "
                End If
                mySQL &= " And Billingstatus= 'N' "
                mySQL &= " And Refdoctype= '2' "
                mySQL &= " Order By Arcarddoc,Roomcode,Payitem "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                AddFilterParameters()
                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbyarcode.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                Myrep.Compile()
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbBeginarcode.Text & "  " & TxtBegin.Text & "  " & LbEndarcode.Text & "  " & TxtEnd.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton4.Text
                Myrep.RegData(myDs)
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            If RadioButton5.Checked = True Then
                mySQL = "Select * From View_billing "
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Mode 5 compares Taxtype with the first character of the combo's text; an item
                ' whose text begins with X selects rows where Taxtype = 'X'. An empty combo text
                ' gives ''.
                mySQL &= " And Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                mySQL &= " And Billingstatus= 'N' "
                mySQL &= " And Refdoctype= '2' "
                mySQL &= " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbytaxtype.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                Myrep.Compile()
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbTaxtype.Text & "  " & ComboTaxtype.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton5.Text
                Myrep.RegData(myDs)
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            If RadioButton6.Checked = True Then
                mySQL = "Select * From View_billing "
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Mode 6 is the only mode that selects Billingstatus 'C' instead of 'N'; it has no
                ' extra filter beyond the dates.
                mySQL &= " And Billingstatus= 'C' "
                mySQL &= " And Refdoctype= '2' "
                mySQL &= " Order By Days,Docno,Roomcode,Arcarddoc,Payitem "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbycancel.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                Myrep.Compile()
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton6.Text
                Myrep.RegData(myDs)
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            If RadioButton7.Checked = True Then
                mySQL = "Select  * From View_billing "
                mySQL &= " Where Days Between " & myModule.SeekDate(TxtDays.DateTime.Date) & " And " & myModule.SeekDate(TxtEndday.DateTime.Date) & "  "
                mySQL &= " And Billingstatus ='N' "
                mySQL &= " And Refdoctype= '2' "
                ' Mode 7 appends the account-code condition after the status filters. The order of
                ' AND terms does not change the result, but the markers still come Begin before
                ' End, as OleDb requires.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Acccode Between " & ParamMark("Begin") & " And " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    mySQL &= " And Acccode = " & ParamMark("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    mySQL &= " And Acccode = " & ParamMark("Begin") & " "
                End If
                ' Sorted by room then account code.
                mySQL &= "Order by Roomcode, Acccode "
                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDb.OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myModule.myConn)
                    Case 1
                        myModule.myAdapter = New SqlClient.SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myModule.myConn)
                    Case 2
                        myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myModule.myConn)
                End Select
                AddFilterParameters()

                myDs = New DataSet
                myModule.myAdapter.Fill(myDs, "View_billing")
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_billing").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myModule.myConn.Close()
                        Exit Sub
                    Else
                    End If
                Else
                End If
                Dim myPath As String = myModule.myReportPath & "\Rep_billingotherdetailbyacccode.mrt"
                Myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                Myrep.Load(myPath)
                Myrep.Compile()
                Myrep("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " & LbAcccode.Text & "  " & TxtBegin.Text & "  " & LbEndacccode.Text & "  " & TxtEnd.Text
                Myrep("Companyname") = myModule.myCompanyName
                Myrep("Companytel") = myModule.myCompanyTel
                Myrep("Printname") = myModule.myUserName
                Myrep("Showtitle") = RadioButton7.Text
                Myrep.RegData(myDs)
                If mChkprintdata = "P" Then
                    Myrep.Show()
                Else
                    Myrep.Design()
                End If
            Else
            End If

            ' Closes after all mode blocks have run. The Finally below closes again, and a second
            ' Close on a closed ADO.NET connection has no effect.
            myModule.myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myModule.myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the lookup dialog that fits the current mode: rooms for 2, AR cards for 3, AR codes
    ''' for 4 and account codes for 7. In modes 1, 5 and 6 no dialog opens, and the button is hidden
    ''' in those modes anyway.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Then
            Dim myform As New Frm_seekroomcode
            myform.Location = New Point(129, 101)
            myform.ShowDialog(Me)
        ElseIf RadioButton3.Checked = True Then
            Dim myform As New Frm_seekarcard
            myform.Location = New Point(129, 101)
            myform.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim myform As New Frm_seekarcode
            myform.Location = New Point(129, 101)
            myform.ShowDialog(Me)
        ElseIf RadioButton7.Checked = True Then
            Dim myform As New Frm_seekacccode
            myform.Location = New Point(129, 101)
            ' The account-code lookup gets an empty LbChktype before it is shown; this form sets
            ' it to "" both here and in BtnSeekend.
            myform.LbChktype.Text = ""
            myform.ShowDialog(Me)
        End If
        ' The selection is read from the shared myFormParameterStrA after the dialog closes. A
        ' blank or whitespace value leaves the range box unchanged.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            TxtBegin.Text = myModule.myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same lookup choice as BtnSeekbegin, but the returned value goes into the end-of-range box.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        If RadioButton2.Checked = True Then
            Dim myform As New Frm_seekroomcode
            myform.Location = New Point(129, 101)
            myform.ShowDialog(Me)
        ElseIf RadioButton3.Checked = True Then
            Dim myform As New Frm_seekarcard
            myform.Location = New Point(129, 101)
            myform.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim myform As New Frm_seekarcode
            myform.Location = New Point(129, 101)
            myform.ShowDialog(Me)
        ElseIf RadioButton7.Checked = True Then
            Dim myform As New Frm_seekacccode
            myform.Location = New Point(129, 101)
            myform.LbChktype.Text = ""
            myform.ShowDialog(Me)
        End If
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            TxtEnd.Text = myModule.myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 layout: only the date pickers are visible. Each CheckedChanged handler runs on both
    ''' check and uncheck, does not test Checked and always empties both range boxes, so switching
    ''' modes drops any typed range.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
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
    ''' Mode 2 layout shows the room-code labels, both range boxes and both lookup buttons next to
    ''' the dates.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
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
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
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
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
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
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Mode 5 layout shows only the tax-type label and combo next to the dates; the range boxes and
    ''' lookup buttons are hidden and emptied.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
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

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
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

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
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
        TxtEnd.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0

    End Sub
End Class
