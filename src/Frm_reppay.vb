Imports System.Data.OleDb
Imports System.IO
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
''' <summary>
''' Lets the user pick one of fourteen payment reports, a date range and, for some reports, a code
''' range or a tax type. It then fills a Stimulsoft template from Payhead or View_pay and either
''' previews it or opens it in the designer. Load reads the language file, checks the Permission row
''' and resets the screen. The radio handlers switch which inputs are visible, and the seek buttons
''' fill the code boxes through myFormParameterStrA. PrintData builds the query for the checked
''' report and reads again the rights that CleckPermission stored in the fields below.
''' </summary>
Public Class Frm_reppay
    ''' <summary>
    ''' SetLanguage runs before CleckPermission so that a failed permission check reports the
    ''' translated mErrorMsg. ClearText runs last so the initial layout reflects the language file's
    ''' texts.
    ''' </summary>
    Private Sub Frm_reppay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' myModule.CreateLanguageFileNoGrid receives the form and TabControl and runs before
        ' SetLanguage reads this form's .ns file, so whatever it prepares is in place before any
        ' language line is applied.
        myModule.CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' The title is taken after SetLanguage, so it includes any change from an FRM line in the
        ' language file.
        mFormtext = Me.Text
        ' CleckPermission can call Me.Close when the user may not open the form. Load still
        ' continues past that call, so ClearText runs afterwards either way, because Close does
        ' not end this method.
        CleckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' These stay "Y" when no Permission row exists for the user and form, or when the lookup
    ''' fails. In those cases both print and design remain allowed.
    ''' </summary>
    Dim mCanopen As String = "Y"
    ''' <summary>
    ''' PrintData compares these two flags with "N" before every print or design. The disabled
    ''' toolbar buttons and the F5 and F6 keys therefore follow the same values.
    ''' </summary>
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the window title as it stood after SetLanguage. Me.Text can change later through F12,
    ''' but this copy keeps the title from Load.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Each failure dialog shows this text followed directly by the exception message, which is why
    ''' it ends in a space. An MSG line with key ERR replaces it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่มีการป้อนรายการสินค้าโปรดตรวจสอบ !"
    ''' <summary>
    ''' Shown only when printing finds no rows. Design mode never reaches it, and an MSG line with
    ''' key NFD replaces it.
    ''' </summary>
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' This reads &lt;StartupPath&gt;\Language\&lt;form name&gt;.ns, one comma-separated entry per
    ''' line, where the first field is the tag. When the file is missing it returns at once, keeping
    ''' the designer texts and the default messages.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myReader As StreamReader
        Dim myline As String
        Dim mySplitstr() As String
        Dim myTag As String

        ' Me.Name is the form's runtime name, so the language file must carry the same name.
        ' Example: for a form named Frm_reppay, the file read is Language\Frm_reppay.ns under the
        ' program's startup folder.
        Dim mypath As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(mypath) = False Then Return
        ' File.OpenText reads the file as UTF-8. A language file saved in another encoding would
        ' not give its non-ASCII texts correctly.
        myReader = System.IO.File.OpenText(mypath)
        Try
            ' The designer's tax-type items are emptied here. ClearText later sets SelectedIndex
            ' to 0, so once a language file exists it must leave at least one item in
            ' ComboTaxtype, or that assignment fails during Load.
            ComboTaxtype.Items.Clear()
            ' The first line is read before the loop and each later line at the loop's end. The
            ' blank-line test therefore applies only from the second line on, so a blank first
            ' line is skipped instead of ending the read.
            myline = myReader.ReadLine
            Do While Not myline Is Nothing
                ' Fields are split at every comma, so any comma inside a text arrives as an extra
                ' element of mySplitstr rather than as part of that text.
                mySplitstr = Split(myline, ",")
                ' Only the tag is trimmed, so spaces around it are allowed, while the remaining
                ' fields are passed on to the handlers exactly as split.
                myTag = Trim(mySplitstr(0))
                ' These six tags all go to the same handler, which also receives the ToolTip, so
                ' tooltip texts can come from the same lines as captions.
                If myTag = "LAB" Or myTag = "BTN" Or myTag = "CHB" Or myTag = "TOT" Or myTag = "GRB" Or myTag = "TAB" Then
                    myModule.ShowLangText(Me, TabControl, ToolTip, mySplitstr)
                End If
                ' Each tag is tested with its own If and the tags are all distinct, so a line
                ' reaches at most one handler. A line whose tag matches none of them is skipped
                ' without error.
                If myTag = "RBT" Then myModule.ShowLangRadio(Me, TabControl, mySplitstr)
                If myTag = "CMB" Then myModule.ShowLangCombo(Me, TabControl, mySplitstr)
                If myTag = "FRM" Then myModule.ShowLangForm(Me, mySplitstr)
                If myTag = "TST" Or myTag = "TSP" Then myModule.ShowLangToolStrip(Me, mySplitstr)
                If myTag = "MSG" Then
                    ' MSG lines need a key in the second field. Only WAN1, WAN2, DUP, NFD and ERR
                    ' replace a message, and other keys are ignored.
                    If mySplitstr(1) = "WAN1" Then mWarningMsg1 = myModule.ShowLangMSG(mySplitstr(1), mySplitstr)
                    If mySplitstr(1) = "WAN2" Then mWarningMsg2 = myModule.ShowLangMSG(mySplitstr(1), mySplitstr)
                    If mySplitstr(1) = "DUP" Then mDupMsg = myModule.ShowLangMSG(mySplitstr(1), mySplitstr)
                    If mySplitstr(1) = "NFD" Then mNotFoundMsg = myModule.ShowLangMSG(mySplitstr(1), mySplitstr)
                    If mySplitstr(1) = "ERR" Then mErrorMsg = myModule.ShowLangMSG(mySplitstr(1), mySplitstr)
                End If
                myline = myReader.ReadLine
                ' Reading stops at end of file and also at the first blank line, so entries after
                ' a blank line are never applied. Trim of Nothing yields "" here, which is what
                ' ends the loop at end of file.
                If Trim(myline).Length = 0 Then Exit Do
            Loop
            myReader.Close()
        Finally
            ' Close runs only on the normal path. This Dispose also releases the file when a
            ' language handler throws partway through.
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' myDatabasetype selects the provider: 0 is OleDb, 1 is SQL Server, 2 is MySQL. The shared
    ''' myConn and myCmd are replaced with the matching types before use.
    ''' </summary>
    Private Sub CleckPermission()
        ' Any other myDatabasetype value leaves myConn and myCmd as they were, so the connection
        ' string below would go to whatever objects they already held.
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
        Dim mCheckSQL As String = ""
        Dim mFormName As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                ' ADO.NET connections refuse a new ConnectionString while open, which is why the
                ' state is checked and the connection closed first.
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Example under OleDb for a form named Frm_reppay: "Select * From Permission Where
            ' Usercode=? And Formname='Frm_reppay'". SQL Server and MySQL get "@Usercode" in place
            ' of "?". The user code goes in as a parameter, while the form name is written into
            ' the text.
            mCheckSQL = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            mCheckSQL &= "And Formname='" & mFormName & "'"
            With myCmd
                ' Plain text command. The reader created below shares myConn, which is closed on
                ' both the success and the failure path.
                .CommandType = CommandType.Text
                .CommandText = mCheckSQL
                .Connection = myConn
                ' Appending "" turns a Nothing user code into an empty string, so the parameter
                ' always carries a string.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                ' The reader starts before the first row, which is why Read is called before any
                ' Item is accessed.
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. Only an upper-cased value of exactly "N"
            ' removes a right. Any other value, including an empty or NULL column, leaves it
            ' allowed.
            mySqldr.Read()
            ' HasRows is true whenever the query matched at least one row. A user with no
            ' Permission row for this form keeps all three "Y" defaults and both toolbar buttons
            ' stay enabled.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' The two toolbar flags are applied before this Close, and the connection is still
                ' closed on the next line because Close does not leave this method.
                If mCanopen = "N" Then Me.Close()
            End If
            myConn.Close()
        Catch ex As Exception
            ' After a failure the rights keep their "Y" defaults and both toolbar buttons stay
            ' enabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The connection is closed here too, so a failed lookup does not leave it open for
            ' PrintData, which closes and reopens it anyway.
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ' The Clear button and F4 both call ClearText, so both reset the form exactly as Load
        ' does.
        ClearText()
    End Sub
    ''' <summary>
    ''' Restores the starting state: the first report, both dates set to today, code boxes empty and
    ''' hidden, and the first tax type selected. It runs on Load, on F4 and from the Clear button.
    ''' </summary>
    Private Sub ClearText()
        ' The two date labels and both date pickers are shown in every layout. Only the code
        ' labels, code boxes, seek buttons and tax-type controls change between reports.
        LbDays.Visible = True
        LbEndday.Visible = True
        ' Five labels share position (553, 85), and the end-code labels share (553, 112) or (553,
        ' 113). ComboTaxtype also sits on top of TxtBegin. Each layout must show at most one label
        ' per row, or the texts overlap.
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
        TxtDays.Visible = True
        ' Both pickers get the current date and time, so the default range is a single day:
        ' PrintData keeps only the date part, giving Between today And today.
        TxtDays.DateTime = System.DateTime.Now
        TxtEndday.Visible = True
        TxtEndday.DateTime = System.DateTime.Now
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        ' Index 0 is the first tax-type item, so RadioButton5 and RadioButton12 start from the
        ' first entry after every clear.
        ComboTaxtype.SelectedIndex = 0
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ' Setting Checked raises CheckedChanged only if RadioButton1 was unchecked. The lines
        ' above already set the same layout, so the result is identical either way.
        RadioButton1.Checked = True
    End Sub

    ''' <summary>
    ''' KeyPreview is on in the designer, so the form sees these keys before the focused control.
    ''' Enter and Down send Tab to move forward, and Up sends Shift+Tab ("+" in SendKeys). F4, F5,
    ''' F6 and F9 repeat the toolbar actions shown in the button captions.
    ''' </summary>
    Private Sub Frm_reppay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SendWait waits until the Tab has been processed, so focus has already moved when
            ' this handler returns.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' Up moves focus backward through the same tab order that Enter and Down move forward
            ' through.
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
            ' The title becomes whatever myModule.SwitchMode returns for the current title.
            ' mFormtext still holds the title from Load.
            Me.Text = myModule.SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The form name goes to Frm_language through myFormParameterStrA. The editor is not
            ' opened when myVersion is "SS".
            If myVersion <> "SS" Then
                ' Because = binds tighter than And, the test above means Control held together
                ' with L. Frm_language opens modally, and nothing in this handler rereads the
                ' language file once it closes.
                myFormParameterStrA = Me.Name
                Dim childForm As New Frm_language
                childForm.Location = New System.Drawing.Point(129, 101)
                childForm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_reppay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter was already turned into a Tab in KeyDown. Marking its character handled stops the
        ' same keystroke from also reaching the focused control.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then e.Handled = True
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' The Print and Design buttons and the F5 and F6 keys all go through PrintData, so every
        ' path passes the same rights check at its start.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        ' Builds the parameter marker for the current provider. Example: SqlParam("Begin") returns
        ' "?" when myDatabasetype is 0 and "@Begin" for any other value. The "@Begin" form matches
        ' the name that AddSqlParam gives the value, so named providers can bind by name.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' The name always gets an "@" prefix. OleDb ignores the name and binds by position, so
    ''' parameters must be added in the same order as their markers appear in the SQL. Example:
    ''' "Between ? AND ?" needs Begin added first and End second.
    ''' </summary>
    Private Sub AddSqlParam(ByVal mName As String, ByVal mValue As String)
        ' AddWithValue with a String sends the code as a string parameter. The parameter goes onto
        ' whatever SelectCommand myAdapter holds now, so it has to be called after the current
        ' report's adapter is built.
        myAdapter.SelectCommand.Parameters.AddWithValue("@" & mName, mValue)
    End Sub

    ''' <summary>
    ''' This builds the query for the checked report, fills a DataSet, loads the matching .mrt
    ''' template and either previews it ("P") or opens the designer. A new connection object is
    ''' created on each call.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Rights are checked again here because F5 and F6 call this method directly. They skip the
        ' toolbar buttons that CleckPermission disabled. Any mode other than "P" is treated as
        ' design, both for this check and for the Show/Design choice at the end.
        If mChkprintdata = "P" Then
            ' Returning here comes before the connection is created or the cursor changes, so a
            ' refused print or design leaves nothing to clean up.
            If mCanprint = "N" Then Return
        Else
            If mCandesign = "N" Then Return
        End If
        ' Only the connection is replaced here. Each report block builds its own adapter and
        ' command on this connection.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDatasetreport As DataSet
        ' A new StiReport is made on each call, so no template, variable or data from an earlier
        ' print carries over to the next one.
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim myStrsql As String = ""
        Try
            ' The wait cursor covers the query, the template load and the compile. The Finally
            ' block restores it on every exit.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                ' One connection is opened for the whole call and is used by the adapter of
                ' whichever report block runs.
                .Open()
            End With
            ' Every report block is a separate If rather than ElseIf. All fourteen radio buttons
            ' sit in GroupBoxConditionhead, so only one is checked and exactly one block runs.
            If RadioButton1.Checked = True Then
                ' Daily summary: all Payhead rows in the date range whose Billingstatus is 'N',
                ' with no code filter, ordered by Days and then Docno.
                myStrsql = "Select * From Payhead "
                ' The time of day is dropped from both pickers, and Between includes both ends. A
                ' start date later than the end date matches nothing, which shows the not-found
                ' message when printing.
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                myStrsql &= " And Billingstatus = 'N' "
                myStrsql &= " Order By Days,Docno"
                ' The adapter is chosen with the same myDatabasetype values as the connection, so
                ' the command and the connection come from one provider.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            ' The connection is already open, and Fill leaves an open connection
                            ' open. It therefore stays usable until the Close calls further down.
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' A fresh DataSet per block holds only this report's rows, and it is what the
                ' template receives through RegData.
                myDatasetreport = New DataSet
                ' Fill creates the "Payhead" table inside the new DataSet and loads every matching
                ' row into it.
                myAdapter.Fill(myDatasetreport, "Payhead")
                ' The no-data check applies only to printing. Design mode opens the template even
                ' when the query returned no rows.
                If mChkprintdata = "P" Then
                    ' This row count alone decides between the not-found message and going on to
                    ' load the template.
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        ' Exit Sub inside Try still runs the Finally, which resets the cursor and
                        ' closes the connection again. Closing an already closed connection raises
                        ' no error.
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' Each report has its own template under myReportPath. A missing or invalid file
                ' throws from Load or Compile and ends in the Catch below, so nothing is shown.
                myfile = myReportPath & "\Rep_paybyday.mrt"
                ' The script language is set to VB before Load and Compile, in the same order in
                ' all fourteen report blocks.
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                ' Compile comes before the variable assignments below, so the values are set on
                ' the compiled report that Show and Design use.
                myReport.Compile()
                ' Label texts and values are joined with two spaces. Example with codes: "...
                ' รหัสลูกค้า  A001  ถึงรหัสลูกค้า  A010". Blank code boxes still add their labels,
                ' followed by empty values.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                ' The company name, telephone and printing user come from shared values and are
                ' set the same way for every report.
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                ' The report title is the checked radio button's caption at the time of printing,
                ' so it follows any caption the language file applied.
                myReport("Showtitle") = RadioButton1.Text
                ' The table name given to Fill ("Payhead" or "View_pay") is the data source name
                ' the template binds to. Changing it here requires the same change in the .mrt
                ' file.
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    ' Show opens the preview window. Design opens the same template in the
                    ' designer with the same data already registered.
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Customer summary: Payhead rows of Doctype '2' in the date range, optionally narrowed
            ' by customer code, ordered by Days, Docno and Doccode.
            If RadioButton2.Checked = True Then
                myStrsql = "Select * From Payhead "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Emptiness is judged after trimming, so a box holding only spaces counts as
                ' blank. Both boxes filled gives an inclusive range. One box filled gives an exact
                ' match on that code, not an open-ended range. Example: Begin "A001" with End
                ' blank gives Doccode = A001. Neither filled gives no code condition. A Begin that
                ' sorts after End matches no rows.
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' Example: Begin "A001" and End "A010" append " And Doccode Between @Begin AND
                    ' @End " on SQL Server or MySQL, and "Between ? AND ?" under OleDb.
                    myStrsql &= " And Doccode Between " & SqlParam("Begin") & " AND " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' With only the end box filled, that code is matched exactly, and only the End
                    ' parameter is added below.
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("Begin") & " "
                End If
                ' Customer and supplier codes share the Doccode column. Doctype '2' keeps the rows
                ' for the customer reports (RadioButton2 and RadioButton10), and '1' keeps them
                ' for the supplier reports (RadioButton3 and RadioButton11).
                myStrsql &= " And Billingstatus = 'N' And Doctype ='2' "
                myStrsql &= " Order By Days,Docno,Doccode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' Parameters are added only after the adapter's SelectCommand exists, in Begin
                ' then End order. The same trimmed-length tests that chose the markers above
                ' decide which parameters are added, so every marker gets exactly one value.
                ' TxtBegin and TxtEnd upper-case typed input (CharacterCasing.Upper), so the
                ' values sent are upper-case codes.
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                ' The table is named "Payhead" here too, so the customer template binds to the
                ' same data source name as the daily summary.
                myAdapter.Fill(myDatasetreport, "Payhead")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' Rep_paybyarcode.mrt must contain a data source named "Payhead", the name given
                ' to Fill above.
                myfile = myReportPath & "\Rep_paybyarcode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' The condition line adds the customer-code labels and both code boxes to the date
                ' part. The boxes are printed as typed, even when one is blank.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbBeginarcode.Text & "  " & TxtBegin.Text & "  " & LbEndarcode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton2.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Supplier summary: the same shape as the customer block but with Doctype '1', the
            ' supplier-code labels and Rep_paybyapcode.mrt.
            If RadioButton3.Checked = True Then
                myStrsql = "Select * From Payhead "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql &= " And Doccode Between " & SqlParam("Begin") & " AND " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("Begin") & " "
                End If
                ' The '1' here, where the customer block has '2', is the only difference between
                ' the two summary queries.
                myStrsql &= " And Billingstatus = 'N' And Doctype ='1' "
                myStrsql &= " Order By Days,Docno,Doccode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' Begin is added before End, which matches the marker order in "Between ? AND ?"
                ' when OleDb binds by position.
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "Payhead")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The supplier template reads the "Payhead" table filled above.
                myfile = myReportPath & "\Rep_paybyapcode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' The condition line uses the supplier-code labels, the pair that RadioButton3's
                ' handler makes visible.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbBeginapcode.Text & "  " & TxtBegin.Text & "  " & LbEndapcode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton3.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Summary by user: the code boxes filter Usercode, and because there is no Doctype
            ' condition, documents of every type are included.
            If RadioButton4.Checked = True Then
                myStrsql = "Select * From Payhead "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' The user-code filter follows the same blank and range rules as the Doccode
                    ' filters. It has no Doctype condition.
                    myStrsql &= " And Usercode Between " & SqlParam("Begin") & " AND " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql = myStrsql & " And Usercode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Usercode = " & SqlParam("Begin") & " "
                End If
                myStrsql &= " And Billingstatus = 'N' "
                ' Usercode is added as a third sort key after Days and Docno.
                myStrsql &= " Order By Days,Docno,Usercode"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' The same trimmed-length tests as the marker choice above decide which of the two
                ' values are added.
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "Payhead")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The user-code summary uses its own template under myReportPath.
                myfile = myReportPath & "\Rep_paybypersoncode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' The condition line uses the user-code label pair shown by RadioButton4's
                ' handler.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbBeginpersoncode.Text & "  " & TxtBegin.Text & "  " & LbEndpersoncode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton4.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Summary by tax type from Payhead, filtered on the combo's code digit. This query has
            ' no parameter markers, so no AddSqlParam calls follow.
            If RadioButton5.Checked = True Then
                myStrsql = "Select * From Payhead "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                ' Only the first character of the selected item is sent. Example: "1 = รวมภาษี"
                ' gives Taxtype = '1'. Translated combo items must keep the code digit as their
                ' first character. The combo is DropDownList, so its text is always one of its
                ' items.
                myStrsql &= " And Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                myStrsql &= " And Billingstatus = 'N' "
                myStrsql &= " Order By Days,Docno"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' Only the date range, the tax-type digit and the billing status limit the rows
                ' here.
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "Payhead")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The tax-type summary template reads the "Payhead" table.
                myfile = myReportPath & "\Rep_paybytaxtype.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' The condition shows the whole selected combo item, although only its first
                ' character filtered the rows.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbTaxtype.Text & "  " & ComboTaxtype.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton5.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Account summary: the rows come from View_pay and are aggregated, so the output holds
            ' totals rather than single documents.
            If RadioButton6.Checked = True Then
                ' The summed columns are aliased with a trailing "s" (Quans, Amounts, and so on).
                ' Rep_paybyacccode.mrt reads these alias names, not the View_pay column names.
                myStrsql = "Select Acccode,Accdes,Usecount,Sum(Quan) As Quans,Sum(Reduceitemmoney) As Reduceitemmoneys, "
                ' Example: two View_pay rows for one account with the same Usecount and Amount
                ' values of 100 and 250 give a single result row whose Amounts is 350. Quan,
                ' Reduceitemmoney, MoneyTrade and Moneytax are summed the same way.
                myStrsql &= " Sum(MoneyTrade) As MoneyTrades,Sum(Moneytax) As Moneytaxs,SUM(Amount) As Amounts "
                myStrsql &= " From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' The same three-way rule for empty and filled code boxes applies here, on
                    ' Acccode.
                    myStrsql &= " And Acccode Between " & SqlParam("Begin") & " And " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql = myStrsql & " And Acccode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Acccode = " & SqlParam("Begin") & " "
                End If
                ' The Paytype value matches the "20" that the seek buttons give
                ' Frm_seekacccode.LbChktype for this report.
                myStrsql &= " And Acctype ='2' And Paytype = '20' "
                ' This billing filter comes after the account conditions, and the Group by follows
                ' it.
                myStrsql &= " And Billingstatus = 'N' "
                ' Usecount is part of the grouping. An account whose rows differ in Usecount
                ' therefore appears once per distinct Usecount, not once per account.
                myStrsql &= " Group by Acccode,Accdes,Usecount "
                ' The output is ordered by Acccode only. Days and documents are not part of the
                ' grouped rows.
                myStrsql &= " Order by Acccode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' Begin then End, matching the two markers in the Acccode condition above.
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                ' Summary rows come from View_pay, so the DataSet table is named "View_pay" rather
                ' than "Payhead".
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' Rep_paybyacccode.mrt binds to the "View_pay" table name used by Fill above.
                myfile = myReportPath & "\Rep_paybyacccode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' The condition line uses the account label pair that RadioButton6's handler
                ' shows.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbAcccode.Text & "  " & TxtBegin.Text & "  " & LbEndacccode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton6.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Tax report: Payhead rows in the date range whose Taxtype is not '3', with no code or
            ' combo input. Rows whose Taxtype is NULL are left out too, since <> never matches
            ' NULL in SQL.
            If RadioButton7.Checked = True Then
                myStrsql = "Select * From Payhead "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                ' This leaves out Taxtype '3', the code of the third ComboTaxtype entry,
                ' regardless of what the combo shows.
                myStrsql &= " And Taxtype <> '3' "
                myStrsql &= " And Billingstatus = 'N' "
                myStrsql &= " Order By Days,Docno"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                myDatasetreport = New DataSet
                ' Filled as "Payhead", the same table name as the other Payhead-based reports.
                myAdapter.Fill(myDatasetreport, "Payhead")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The tax report has its own template under myReportPath.
                myfile = myReportPath & "\Rep_paybytax.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' Only the date range appears in the condition, because this report takes no other
                ' input.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton7.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Cancelled summary: the only filters are the date range and Billingstatus 'C'. There
            ' is no code or tax input.
            If RadioButton8.Checked = True Then
                myStrsql = "Select * From Payhead "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & ""
                ' The two cancel reports (RadioButton8 and RadioButton14) select Billingstatus
                ' 'C'. Every other report selects 'N'.
                myStrsql &= " And Billingstatus = 'C' "
                myStrsql &= " Order By Days,Docno"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "Payhead")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("Payhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The cancelled summary template reads the "Payhead" table.
                myfile = myReportPath & "\Rep_paybycancel.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' As with the other date-only reports, the condition line holds just the two dates
                ' and their labels.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton8.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Daily detail: the same date and status filters as the RadioButton1 summary, but
            ' every View_pay row is read instead of Payhead.
            If RadioButton9.Checked = True Then
                myStrsql = "Select * From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                myStrsql &= " And Billingstatus = 'N' "
                myStrsql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                myDatasetreport = New DataSet
                ' The table is named "View_pay", so Rep_paydetailbyday.mrt must bind to that name.
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The daily detail template is separate from the Rep_paybyday.mrt summary
                ' template.
                myfile = myReportPath & "\Rep_paydetailbyday.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton9.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Customer detail: View_pay rows of Doctype '2' with the same optional Doccode filter
            ' as the customer summary.
            If RadioButton10.Checked = True Then
                myStrsql = "Select * From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql &= " And Doccode Between " & SqlParam("Begin") & " AND " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("Begin") & " "
                End If
                myStrsql &= " And Billingstatus = 'N' And Doctype ='2' "
                ' Unlike the customer summary, Doccode is not part of the ordering here, only Days
                ' and Docno.
                myStrsql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                ' Each value is added only when its box is non-blank after trimming, exactly as
                ' the marker choice above was made.
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The customer detail template reads the "View_pay" table.
                myfile = myReportPath & "\Rep_paydetailbyarcode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbBeginarcode.Text & "  " & TxtBegin.Text & "  " & LbEndarcode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton10.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Supplier detail: View_pay rows of Doctype '1' with the supplier-code filter on
            ' Doccode.
            If RadioButton11.Checked = True Then
                myStrsql = "Select * From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql &= " And Doccode Between " & SqlParam("Begin") & " AND " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Doccode = " & SqlParam("Begin") & " "
                End If
                myStrsql &= " And Billingstatus = 'N' And Doctype ='1' "
                ' Ordered by Days and Docno, the same as the customer detail.
                myStrsql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The supplier detail template reads the "View_pay" table.
                myfile = myReportPath & "\Rep_paydetailbyapcode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbBeginapcode.Text & "  " & TxtBegin.Text & "  " & LbEndapcode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton11.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Tax-type detail: View_pay rows that match the combo's first character. There are no
            ' parameters, so no AddSqlParam calls follow.
            If RadioButton12.Checked = True Then
                myStrsql = "Select * From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                myStrsql &= " And Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                myStrsql &= " And Billingstatus = 'N' "
                myStrsql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The tax-type detail template reads the "View_pay" table.
                myfile = myReportPath & "\Rep_paydetailbytaxtype.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' Here only one space separates the end date from the tax-type label, where the
                ' tax-type summary uses two.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & " " _
                    & LbTaxtype.Text & "  " & ComboTaxtype.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton12.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' This detail report filters on Acccode and Billingstatus only. It has no Acctype or
            ' Paytype condition, unlike the RadioButton6 summary.
            If RadioButton13.Checked = True Then
                myStrsql = "Select  * From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                If Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length > 0 Then
                    ' Both the range form and the single-code form use the Begin and End
                    ' parameters, which are added below in that order.
                    myStrsql &= " And Acccode Between " & SqlParam("Begin") & " And " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length = 0 And Trim(TxtEnd.Text).Length > 0 Then
                    myStrsql = myStrsql & " And Acccode = " & SqlParam("End") & " "
                ElseIf Trim(TxtBegin.Text).Length > 0 And Trim(TxtEnd.Text).Length = 0 Then
                    myStrsql = myStrsql & " And Acccode = " & SqlParam("Begin") & " "
                End If
                myStrsql &= " And Billingstatus = 'N' "
                ' This text starts without a leading space and relies on the trailing space after
                ' 'N'. The rows are ordered by Acccode only.
                myStrsql &= "Order by Acccode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                If Trim(TxtBegin.Text).Length > 0 Then AddSqlParam("Begin", TxtBegin.Text)
                If Trim(TxtEnd.Text).Length > 0 Then AddSqlParam("End", TxtEnd.Text)
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The account detail template reads the "View_pay" table.
                myfile = myReportPath & "\Rep_paydetailbyacccode.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' The condition line uses the same account labels as the account summary.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text & "  " _
                    & LbAcccode.Text & "  " & TxtBegin.Text & "  " & LbEndacccode.Text & "  " & TxtEnd.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton13.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' Cancelled detail: View_pay rows in the date range with Billingstatus 'C', with no
            ' code input.
            If RadioButton14.Checked = True Then
                myStrsql = "Select * From View_pay "
                myStrsql &= " Where Days Between " & SeekDate(TxtDays.DateTime.Date) & " And " & SeekDate(TxtEndday.DateTime.Date) & "  "
                myStrsql &= " And Billingstatus = 'C' "
                myStrsql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        With myAdapter
                            .SelectCommand = New OleDbCommand(myStrsql, myConn)
                        End With
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        With myAdapter
                            .SelectCommand = New SqlClient.SqlCommand(myStrsql, myConn)
                        End With
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        With myAdapter
                            .SelectCommand = New MySqlCommand(myStrsql, myConn)
                        End With
                End Select
                myDatasetreport = New DataSet
                myAdapter.Fill(myDatasetreport, "View_pay")
                If mChkprintdata = "P" Then
                    If myDatasetreport.Tables("View_pay").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim myfile As String
                ' The cancelled detail template reads the "View_pay" table.
                myfile = myReportPath & "\Rep_paydetailbycancel.mrt"
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myfile)
                myReport.Compile()
                ' Only the date range appears in the condition line.
                myReport("Showcondition") = LbDays.Text & "  " & TxtDays.Text & "  " & LbEndday.Text & "  " & TxtEndday.Text
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport("Showtitle") = RadioButton14.Text
                myReport.RegData(myDatasetreport)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If
            ' On the normal path the connection is closed here, after whichever report block ran,
            ' and the Finally block closes it once more.
            myConn.Close()
        Catch ex As Exception
            ' Errors from the connection, the query, template loading or compiling all land here,
            ' and no report is opened.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The wait cursor is reset here on every exit path, including the not-found returns.
            Cursor.Current = Cursors.Default
            ' This Close also covers the Catch path, where the connection may still be open after
            ' a failed query or template load.
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        ' The Exit button does the same as F9.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the checked report. Reports without code boxes have no branch
    ''' here, because their seek buttons are hidden.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        If RadioButton2.Checked = True Then
            ' Customer reports 2 and 10 share this lookup. Suppliers (3 and 11) use
            ' Frm_seekapcode, the user report (4) uses Frm_seekpersoncode, and accounts (6 and 13)
            ' use Frm_seekacccode.
            Dim childForm = New Frm_seekarcode
            childForm.Location = New System.Drawing.Point(129, 101)
            ' Passing Me makes this form the owner of the modal lookup, so it stays above this
            ' form until it closes.
            childForm.ShowDialog(Me)
        ElseIf RadioButton3.Checked = True Then
            Dim childForm = New Frm_seekapcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim childForm = New Frm_seekpersoncode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton6.Checked = True Then
            Dim childForm = New Frm_seekacccode
            childForm.Location = New System.Drawing.Point(129, 101)
            ' The account lookup receives the same "20" that the RadioButton6 query uses for
            ' Paytype.
            childForm.LbChktype.Text = "20"
            childForm.ShowDialog(Me)
        ElseIf RadioButton10.Checked = True Then
            Dim childForm = New Frm_seekarcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton11.Checked = True Then
            Dim childForm = New Frm_seekapcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton13.Checked = True Then
            Dim childForm = New Frm_seekacccode
            childForm.Location = New System.Drawing.Point(129, 101)
            ' RadioButton13's query has no Paytype condition, yet its lookup still receives "20",
            ' the same as RadioButton6.
            childForm.LbChktype.Text = "20"
            childForm.ShowDialog(Me)
        End If
        ' The lookup is modal, so its result is read only after it closes, through the shared
        ' myFormParameterStrA. An empty value leaves TxtBegin as it was.
        If Trim(myFormParameterStrA).Length > 0 Then
            ' myFormParameterStrA is not reset here before the lookup opens. Whatever it holds
            ' once the dialog closes is copied, including a value set earlier, as long as it is
            ' non-blank.
            TxtBegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekbegin_Click but writes the result into TxtEnd. An empty myFormParameterStrA
    ''' leaves TxtEnd unchanged.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        ' Uses the same report-to-lookup mapping as BtnSeekbegin_Click, so both boxes are always
        ' filled from the same kind of code.
        If RadioButton2.Checked = True Then
            Dim childForm = New Frm_seekarcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton3.Checked = True Then
            Dim childForm = New Frm_seekapcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton4.Checked = True Then
            Dim childForm = New Frm_seekpersoncode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton6.Checked = True Then
            Dim childForm = New Frm_seekacccode
            childForm.Location = New System.Drawing.Point(129, 101)
            ' The account lookup gets "20" here too, the same as from the begin button.
            childForm.LbChktype.Text = "20"
            childForm.ShowDialog(Me)
        ElseIf RadioButton10.Checked = True Then
            Dim childForm = New Frm_seekarcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton11.Checked = True Then
            Dim childForm = New Frm_seekapcode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.ShowDialog(Me)
        ElseIf RadioButton13.Checked = True Then
            Dim childForm = New Frm_seekacccode
            childForm.Location = New System.Drawing.Point(129, 101)
            childForm.LbChktype.Text = "20"
            childForm.ShowDialog(Me)
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            ' The same copy rule as for TxtBegin. A blank or space-only value leaves the end box
            ' as it was.
            TxtEnd.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' None of these handlers tests Checked, so each runs both when its button becomes checked and
    ''' when it becomes unchecked. The screen ends in the layout of whichever handler runs last.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        'รายงานสรุปบันทึกการจ่ายอื่นๆประจำวัน
        LbDays.Visible = True
        ' Matches ClearText's layout except that the dates, the tax-type selection and
        ' RadioButton1 itself are left as they are.
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        ' The daily summary takes no code, so both seek buttons are hidden.
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' TxtBegin and TxtEnd hold customer, supplier, user or account codes depending on the report.
    ''' Clearing them on every switch keeps a code typed for one kind from being sent as another.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        'รายงานสรุปบันทึกการจ่ายอื่นๆตามรหัสลูกค้า
        LbDays.Visible = True
        LbEndday.Visible = True
        ' Only the customer-code label pair is shown. The same two boxes serve suppliers, users
        ' and accounts in other layouts.
        LbBeginarcode.Visible = True
        LbEndarcode.Visible = True
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        ' The seek buttons are shown so that the customer lookup can fill either box.
        BtnSeekbegin.Visible = True
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        'รายงานสรุปบันทึกการจ่ายอื่นๆตามรหัสผู้จำหน่าย
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        ' The supplier labels take the code-label positions, and the customer and user labels are
        ' hidden so they do not overlap.
        LbBeginapcode.Visible = True
        LbEndapcode.Visible = True
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        ' The seek buttons open Frm_seekapcode for this report.
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        'รายงานสรุปบันทึกการจ่ายอื่นๆตามรหัสผู้บันทึก
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        ' The user-code label pair is the only code label pair shown for the user summary.
        LbBeginpersoncode.Visible = True
        LbEndpersoncode.Visible = True
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = True
        TxtBegin.Text = ""
        TxtEnd.Visible = True
        TxtEnd.Text = ""
        ComboTaxtype.Visible = False
        BtnSeekbegin.Visible = True
        ' The seek buttons open Frm_seekpersoncode for this report.
        BtnSeekend.Visible = True
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' The tax-type selection is not reset here, so the last choice carries over between the two
    ''' tax-type reports until ClearText runs.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        'รายงานสรุปบันทึกการจ่ายอื่นๆตามชนิดภาษี
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        ' LbTaxtype and ComboTaxtype take the place of the code boxes, which are hidden and
        ' emptied.
        LbTaxtype.Visible = True
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
        TxtDays.Visible = True
        TxtEndday.Visible = True
        TxtBegin.Visible = False
        TxtEnd.Visible = False
        TxtBegin.Text = ""
        TxtEnd.Text = ""
        ' The combo sits on top of TxtBegin, so TxtBegin must stay hidden while it is shown.
        ComboTaxtype.Visible = True
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        'รายงานสรุปบันทึกการจ่ายอื่นๆตามรหัสบัญชี
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        ' The account label pair is shown, and the seek buttons below open the account lookup with
        ' "20".
        LbAcccode.Visible = True
        LbEndacccode.Visible = True
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton7_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        'รายงานภาษีซื้อ
        LbDays.Visible = True
        ' The tax report takes only the date range, so every code control and the combo are
        ' hidden.
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton8_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        'รายงานสรุปยกเลิกบันทึกการจ่ายอื่นๆ
        LbDays.Visible = True
        ' The cancelled summary uses the same date-only layout as RadioButton1.
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        'รายงานรายละเอียดบันทึกการจ่ายอื่นๆประจำวัน
        LbDays.Visible = True
        ' The daily detail uses the same date-only layout as the daily summary.
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.CheckedChanged
        'รายงานรายละเอียดบันทึกการจ่ายอื่นๆตามรหัสลูกค้า
        LbDays.Visible = True
        LbEndday.Visible = True
        ' The customer detail uses the same layout as RadioButton2, including the customer lookup
        ' on both seek buttons.
        LbBeginarcode.Visible = True
        LbEndarcode.Visible = True
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.CheckedChanged
        'รายงานรายละเอียดบันทึกการจ่ายอื่นๆตามรหัสผู้จำหน่าย
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        ' The supplier detail uses the same layout as RadioButton3.
        LbBeginapcode.Visible = True
        LbEndapcode.Visible = True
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

    Private Sub RadioButton12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.CheckedChanged
        'รายงานรายละเอียดบันทึกการจ่ายอื่นๆตามชนิดภาษี
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        ' The same layout as RadioButton5, so both tax-type reports share one combo and its
        ' current selection.
        LbTaxtype.Visible = True
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton13.CheckedChanged
        'รายงานรายละเอียดบันทึกการจ่ายอื่นๆตามรหัสบัญชี
        LbDays.Visible = True
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        ' The account detail uses the same layout as RadioButton6, and its seek buttons also pass
        ' "20" to the account lookup.
        LbAcccode.Visible = True
        LbEndacccode.Visible = True
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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

    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged
        'รายงานรายละเอียดยกเลิกบันทึกการจ่ายอื่นๆ
        LbDays.Visible = True
        ' The cancelled detail uses the same date-only layout as RadioButton8.
        LbEndday.Visible = True
        LbBeginarcode.Visible = False
        LbEndarcode.Visible = False
        LbBeginpersoncode.Visible = False
        LbEndpersoncode.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbTaxtype.Visible = False
        LbBeginapcode.Visible = False
        LbEndapcode.Visible = False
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
End Class
