' Maintains complaint records in the Arcomplain table, keyed by document number. Each complaint is
' tied to a room code and its linked document, a reporting person, and a handling person with a
' status, and can be added, updated, deleted, printed or have its report designed. On load the
' form applies language text, reads the user's Permission row to disable toolbar actions, and
' clears itself into Add mode. The Add/Edit mode lives in the window title: SetMode writes it and
' ChkMode reads it, so SaveData picks insert or update from the title. Every database method
' rebuilds the shared connection and command for the provider in myDatabasetype, opens, works and
' closes, so nothing stays open between calls. Writes run in a ReadCommitted transaction together
' with an audit log entry.
Imports Stimulsoft.Report
Public Class Frm_arcomplain
    ''' <summary>
    ''' Permission flags compared against "N". They start as "Y", so a user with no Permission row
    ''' for this form keeps every action. CleckPermission overwrites them with the upper-cased
    ''' database values.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Base title, captured after the language file has set it. SetMode appends the mode to this
    ''' text, so it must not be re-read from Me.Text later, when the title already carries a mode.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Set to "Y" only by BtnRundoc, which makes AddData draw and increment the counter inside its
    ''' transaction. A successful add, edit or delete and every ClearText set it back to "N".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mChkruntax As String = "N"
    ''' <summary>
    ''' Cleared at the start of ShowArcomplain and ShowArcard, and set True only when their query
    ''' ran to the end without an exception.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    Dim mCreditmoney As Decimal
    Dim mWaterratemain As Decimal
    ''' <summary>
    ''' Default message texts. SetLanguage can replace most of them from MSG lines keyed ADD, EDT,
    ''' DEL, WAN1 to WAN4, WAN6, WAN7, DUP, NFD and ERR. mErrorMsg is used as a prefix joined to the
    ''' exception message.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการยกเลิกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนเลขที่เอกสาร โปรดตรวจสอบ !"
    Dim mWarningMsg1 As String = "ไม่มีการป้อนเดือนที่ชำระโปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "เลขสัญญานี้ไม่ถูกต้อง โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "รหัสห้องพักนี้ไม่ถูกต้อง โปรดตรวจสอบ !"
    Dim mWarningMsg4 As String = "ไม่มีการป้อนรายละเอียด โปรดตรวจสอบ ! "
    Dim mWarningMsg5 As String = "ไม่มีการป้อนเลขที่ใบเสร็จ โปรดตรวจสอบ ! "
    Dim mWarningMsg6 As String = "กรุณาตรวจสอบรหัสห้องพัก ! "
    Dim mWarningMsg7 As String = "กรุณาตรวจสอบเลขที่สัญญา ! "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำโปรดตรวจสอบ !"
    Dim mChkDeposit As String = "จำนวนเงินประกันไม่พอจ่าย โปรดตรวจสอบ"

    ''' <summary>
    ''' The order matters. Language comes first so that mFormtext captures the translated title. The
    ''' permission check comes next so buttons are disabled, or the form closed, before ClearText
    ''' puts the form into Add mode.
    ''' </summary>
    Private Sub Frm_arcomplain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub

    Private Function SqlParam(ByVal stName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & stName
    End Function

    ''' <summary>
    ''' Appends a parameter to the shared myCmd, using the provider class that matches
    ''' myDatabasetype; any other type value adds nothing. The name always carries "@", but under
    ''' OleDb only the position of the call counts.
    ''' </summary>
    Private Sub AddSqlParam(ByVal stName As String, ByVal myValue As Object)
        Select Case myDatabasetype
            Case 0
                myCmd.Parameters.Add(New OleDb.OleDbParameter("@" & stName, myValue))
            Case 1
                myCmd.Parameters.Add(New SqlClient.SqlParameter("@" & stName, myValue))
            Case 2
                myCmd.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter("@" & stName, myValue))
        End Select
    End Sub

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder, one comma-separated entry per
    ''' line whose first field is a type code. Control-text types go to the shared ShowLang helpers,
    ''' and MSG lines replace message fields. Without the file the form keeps its designer text and
    ''' default messages, and ComboManagestatus keeps its designer items, because its items are
    ''' cleared only after the file is found.
    ''' </summary>
    Private Sub SetLanguage()
        Dim stFilePath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(stFilePath) Then Exit Sub
        ComboManagestatus.Items.Clear()
        Using myReader As System.IO.StreamReader = System.IO.File.OpenText(stFilePath)
            Dim stString As String
            Dim stType As String
            Dim stField() As String
            stString = myReader.ReadLine()
            Do While Not stString Is Nothing
                stField = Split(stString, ",")
                stType = Trim(stField(0))
                If stType = "LAB" Or stType = "BTN" Or stType = "CHB" Or stType = "TOT" Or stType = "GRB" Or stType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, stField)
                End If
                If stType = "RBT" Then Call ShowLangRadio(Me, TabControl, stField)
                If stType = "FRM" Then Call ShowLangForm(Me, stField)
                If stType = "TST" Or stType = "TSP" Then Call ShowLangToolStrip(Me, stField)
                If stType = "CMB" Then Call ShowLangCombo(Me, TabControl, stField)
                If stType = "MSG" Then
                    ' The second field of an MSG line chooses which message field is replaced.
                    If stField(1) = "ADD" Then mAddMsg = ShowLangMSG(stField(1), stField)
                    If stField(1) = "EDT" Then mEditMsg = ShowLangMSG(stField(1), stField)
                    If stField(1) = "DEL" Then mDeleteMsg = ShowLangMSG(stField(1), stField)
                    If stField(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(stField(1), stField)
                    If stField(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(stField(1), stField)
                    If stField(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(stField(1), stField)
                    If stField(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(stField(1), stField)
                    If stField(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(stField(1), stField)
                    If stField(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(stField(1), stField)
                    If stField(1) = "DUP" Then mDupMsg = ShowLangMSG(stField(1), stField)
                    If stField(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(stField(1), stField)
                    If stField(1) = "ERR" Then mErrorMsg = ShowLangMSG(stField(1), stField)
                End If
                stString = myReader.ReadLine()
                ' Reading stops at end of file, because Trim of Nothing gives an empty string, and
                ' also at the first blank line, so entries after a blank line are never applied.
                If Trim(stString).Length = 0 Then Exit Do
            Loop
            myReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Loads this user's row for this form from Permission and applies it to the toolbar. Save is
    ''' disabled only when both add and edit are denied, since one button serves both, and a Canopen
    ''' of "N" closes the form. With no matching row, or on an error, the "Y" defaults stay and the
    ''' form remains open.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim stSqlA As String = ""
        Dim stFormname As String
        stFormname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            stSqlA = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            stSqlA = stSqlA & "And Formname=" & SqlParam("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Usercode", myUserCode)
                AddSqlParam("Formname", stFormname)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first matching row is used; HasRows tells whether
            ' any row came back at all.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts mirror the toolbar. Enter and Down move focus forward by sending Tab, Up
    ''' sends Shift+Tab, and F2 saves, F3 deletes, F4 clears, F5 prints, F6 designs and F9 closes.
    ''' F12 switches the title mode, and Ctrl+L opens the language editor except when myVersion is
    ''' "SS".
    ''' </summary>
    Private Sub Frm_complaint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 reaches SaveData even when the Save button is disabled, which is why SaveData and
            ' the methods below recheck permissions themselves.
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' SwitchMode flips the mode held in the title, which decides whether the next save
            ' inserts or updates.
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The language editor takes the name of the form to edit from this shared
                ' parameter.
                myFormParameterStrA = Me.Name
                Dim myLang As New Frm_language
                myLang.Location = New Point(myScreenX, myScreenY)
                myLang.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_complaint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character, which KeyDown has already turned into a Tab, so text boxes
        ' never receive it.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets every field for a new entry: Add mode in the title, run-document flags off, date and
    ''' time set to now, and the reporting person set to the logged-in user. The status combo goes
    ''' to its first item, and saving stores the first character of that item's text.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        mChkruntax = "N"
        TxtDocno.Text = ""
        TxtRoomcode.Text = ""
        TxtArcarddoc.Text = ""
        TxtDays.DateTime = Date.Now
        TxtTimes.Time = CDate(Timenow())
        TxtComplaindes1.Text = ""
        TxtComplaindes2.Text = ""
        TxtPersoncode.Text = myUserCode
        TxtPersontitle.Text = ""
        TxtPersonname.Text = myUserName
        TxtManagecode.Text = ""
        TxtManagetitle.Text = ""
        TxtManagename.Text = ""
        TxtDaymanage.DateTime = Date.Now
        TxtManagedes.Text = ""
        ComboManagestatus.SelectedIndex = 0
        TxtDocno.Focus()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving the document number with text in it loads that complaint if it exists. A number not
    ''' in the table leaves the form and its mode unchanged.
    ''' </summary>
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        If Trim(TxtDocno.Text).Length > 0 Then
            ShowArcomplain(TxtDocno.Text)
        End If
    End Sub

    ''' <summary>
    ''' The seek dialog hands its choice back through the shared myFormParameterStrA, and an empty
    ''' value loads nothing.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myFrm As New Frm_seekarcomplain
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcomplain(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Loads one complaint by Docno into the fields and sets Edit mode, so the next save updates
    ''' it. Managestatus is stored as a number and turned into a combo index by subtracting one: a
    ''' stored 3 selects index 2, the third item. When no row matches, nothing on the form changes.
    ''' </summary>
    Private Sub ShowArcomplain(ByVal SeekDoc As String)
        Dim stSqlA As String
        If SeekDoc.Length = 0 Then Exit Sub
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        stSqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            stSqlA = "Select * From Arcomplain Where Docno=" & SqlParam("Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Time = mySqldr.Item("Times")
                TxtComplaindes1.Text = mySqldr.Item("Complaindes1")
                TxtComplaindes2.Text = mySqldr.Item("Complaindes2")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersontitle.Text = mySqldr.Item("Persontitle")
                TxtPersonname.Text = mySqldr.Item("Personname")
                TxtManagecode.Text = mySqldr.Item("Managecode")
                TxtManagetitle.Text = mySqldr.Item("Managetitle")
                TxtManagename.Text = mySqldr.Item("Managename")
                TxtDaymanage.DateTime = mySqldr.Item("Daymanage")
                TxtManagedes.Text = mySqldr.Item("Managedes")
                ComboManagestatus.SelectedIndex = CInt(mySqldr.Item("Managestatus")) - 1
                mySqldr.Close()
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Dispatches on the mode in the title: "A" inserts, and anything else updates. Each target
    ''' checks its own right again, so a user allowed to add but not edit who is in Edit mode
    ''' returns from EditData without a message.
    ''' </summary>
    Private Sub SaveData()
        ' Without either right there is nothing to save, matching the disabled Save button.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

    ''' <summary>
    ''' Inserts the complaint after checking the document number, asking for confirmation, and
    ''' checking the room code and linked document. One transaction then optionally draws a fresh
    ''' number from the Docno counter, rejects a number already present, inserts all sixteen columns
    ''' and writes an "A" log entry. Commit comes only after the log succeeds, so a failure rolls
    ''' back the row and any counter increment together.
    ''' </summary>
    Private Sub AddData()
        Dim stSqlA As String
        Dim myDocrun As Integer
        If mCanadd = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' These checks run before the Try opens a connection, so leaving here needs no cleanup.
        If TxtRoomcode.Text = "" Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If TxtArcarddoc.Text = "" Then
            MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        stSqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The counter is used only when automatic numbering is on globally and the
            ' run-document button was pressed. Rundoc only showed a preview; this step re-reads
            ' the counter under the transaction and replaces TxtDocno, so the saved number can be
            ' later than the preview if another save advanced it. Example: a stored run of 41
            ' gives the prefix plus RunDigit(42), and 42 is written back.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    stSqlA = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = stSqlA
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtDocno.Text = Trim(mySqldr.Item("Arcomplaindocref")) & RunDigit((mySqldr.Item("Arcomplaindocrun") + 1))
                        myDocrun = mySqldr.Item("Arcomplaindocrun")
                        myDocrun = myDocrun + 1
                        mySqldr.Close()
                        ' The Update has no Where clause, so every row of Docno receives the new
                        ' run value; the counter is read from the first row only.
                        stSqlA = "Update Docno Set Arcomplaindocrun=" & myDocrun & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = stSqlA
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If

            ' The duplicate check uses whatever number is now in TxtDocno. On a duplicate the
            ' method leaves without committing, and closing the connection in Finally discards the
            ' open transaction, including any counter increment.
            stSqlA = "Select * From Arcomplain Where Docno=" & SqlParam("Docno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            stSqlA = "Insert Into Arcomplain (Docno,Roomcode,Arcarddoc,Days,Times,Complaindes1,Complaindes2,"
            stSqlA = stSqlA & " Personcode,Persontitle,Personname,Daymanage,Managecode,Managetitle,Managename,Managedes,Managestatus)"
            stSqlA = stSqlA & " Values (" & SqlParam("Docno") & ", "
            stSqlA = stSqlA & " " & SqlParam("Roomcode") & ", "
            stSqlA = stSqlA & " " & SqlParam("Arcarddoc") & ", "
            stSqlA = stSqlA & " " & SqlParam("Days") & ", "
            stSqlA = stSqlA & " " & SqlParam("Times") & ", "
            stSqlA = stSqlA & " " & SqlParam("Complaindes1") & ", "
            stSqlA = stSqlA & " " & SqlParam("Complaindes2") & ", "
            stSqlA = stSqlA & " " & SqlParam("Personcode") & ", "
            stSqlA = stSqlA & " " & SqlParam("Persontitle") & ", "
            stSqlA = stSqlA & " " & SqlParam("Personname") & ", "
            stSqlA = stSqlA & " " & SqlParam("Daymanage") & ", "
            stSqlA = stSqlA & " " & SqlParam("Managecode") & ", "
            stSqlA = stSqlA & " " & SqlParam("Managetitle") & ", "
            stSqlA = stSqlA & " " & SqlParam("Managename") & ", "
            stSqlA = stSqlA & " " & SqlParam("Managedes") & ", "
            stSqlA = stSqlA & " " & SqlParam("Managestatus") & " )"
            ' OleDb binds by position, so these AddSqlParam calls follow the column order of the
            ' Values list exactly; reordering either side mixes up columns on type 0.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Docno", TxtDocno.Text)
                AddSqlParam("Roomcode", TxtRoomcode.Text)
                AddSqlParam("Arcarddoc", TxtArcarddoc.Text)
                ' CheckDate is applied to both date fields before binding, while the time is bound
                ' as the control's display text.
                AddSqlParam("Days", CheckDate(TxtDays.DateTime))
                AddSqlParam("Times", TxtTimes.Text)
                AddSqlParam("Complaindes1", TxtComplaindes1.Text)
                AddSqlParam("Complaindes2", TxtComplaindes2.Text)
                AddSqlParam("Personcode", TxtPersoncode.Text)
                AddSqlParam("Persontitle", TxtPersontitle.Text)
                AddSqlParam("Personname", TxtPersonname.Text)
                AddSqlParam("Daymanage", CheckDate(TxtDaymanage.DateTime))
                AddSqlParam("Managecode", TxtManagecode.Text)
                AddSqlParam("Managetitle", TxtManagetitle.Text)
                AddSqlParam("Managename", TxtManagename.Text)
                AddSqlParam("Managedes", TxtManagedes.Text)
                ' Only the first character of the status text is stored. ShowArcomplain reads it
                ' back as a number minus one, so loading lands on the right item only when each
                ' item's text starts with its one-based position.
                AddSqlParam("Managestatus", Mid(ComboManagestatus.Text, 1, 1))
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' The audit entry shares the connection, command and transaction, so it commits or
            ' rolls back together with the insert.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            ' After a successful insert the form either clears for the next entry or stays on the
            ' saved record in Edit mode, depending on the global myClearText.
            If myClearText = "Y" Then
                Call ClearText()
            Else
                Me.Text = SetMode(mFormtext, "Edit")
            End If
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' The rollback is wrapped in its own Try so that a rollback failure, for example
                ' when the transaction was never started, does not escape after the message.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every exit from the Try, including the duplicate and error paths. The
            ' title keeps its mode; ClearText puts it back to Add when the form is emptied.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Updates every column except Docno for the current document number, after the same field
    ''' checks as AddData. The row must still exist inside the transaction; if it is gone, the
    ''' not-found message is shown and nothing is written. The number is never regenerated here. A
    ''' successful update without myClearText leaves the form as it is, in Edit mode.
    ''' </summary>
    Private Sub EditData()
        Dim stSqlA As String
        Dim stSqlU As String
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        If TxtRoomcode.Text = "" Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If TxtArcarddoc.Text = "" Then
            MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        stSqlU = ""
        stSqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            stSqlA = "Select * From Arcomplain "
            stSqlA = stSqlA & " Where Docno=" & SqlParam("Docno") & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            stSqlU = "Update  Arcomplain Set "
            stSqlU = stSqlU & "Roomcode=" & SqlParam("Roomcode") & ","
            stSqlU = stSqlU & "Arcarddoc=" & SqlParam("Arcarddoc") & ","
            stSqlU = stSqlU & "Days=" & SqlParam("Days") & ","
            stSqlU = stSqlU & "Times=" & SqlParam("Times") & ","
            stSqlU = stSqlU & "Complaindes1=" & SqlParam("Complaindes1") & ","
            stSqlU = stSqlU & "Complaindes2=" & SqlParam("Complaindes2") & ","
            stSqlU = stSqlU & "Personcode=" & SqlParam("Personcode") & ","
            stSqlU = stSqlU & "Persontitle=" & SqlParam("Persontitle") & ","
            stSqlU = stSqlU & "Personname=" & SqlParam("Personname") & ","
            stSqlU = stSqlU & "Daymanage=" & SqlParam("Daymanage") & ","
            stSqlU = stSqlU & "Managecode=" & SqlParam("Managecode") & ","
            stSqlU = stSqlU & "Managetitle=" & SqlParam("Managetitle") & ","
            stSqlU = stSqlU & "Managename=" & SqlParam("Managename") & ","
            stSqlU = stSqlU & "Managedes=" & SqlParam("Managedes") & ","
            stSqlU = stSqlU & "Managestatus=" & SqlParam("Managestatus") & " "
            stSqlU = stSqlU & " Where Docno=" & SqlParam("Docno") & "  "
            ' The Where placeholder comes last, so Docno is bound last below; under OleDb its
            ' position, not its name, ties it to the Where clause.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlU
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Roomcode", TxtRoomcode.Text)
                AddSqlParam("Arcarddoc", TxtArcarddoc.Text)
                AddSqlParam("Days", CheckDate(TxtDays.DateTime))
                AddSqlParam("Times", TxtTimes.Text)
                AddSqlParam("Complaindes1", TxtComplaindes1.Text)
                AddSqlParam("Complaindes2", TxtComplaindes2.Text)
                AddSqlParam("Personcode", TxtPersoncode.Text)
                AddSqlParam("Persontitle", TxtPersontitle.Text)
                AddSqlParam("Personname", TxtPersonname.Text)
                AddSqlParam("Daymanage", CheckDate(TxtDaymanage.DateTime))
                AddSqlParam("Managecode", TxtManagecode.Text)
                AddSqlParam("Managetitle", TxtManagetitle.Text)
                AddSqlParam("Managename", TxtManagename.Text)
                AddSqlParam("Managedes", TxtManagedes.Text)
                AddSqlParam("Managestatus", Mid(ComboManagestatus.Text, 1, 1))
                AddSqlParam("Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then
                Call ClearText()
            End If
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Deletes the current document after confirmation, checking inside the transaction that the
    ''' row exists, then logs a "D" entry and clears the form. The Finally forces Add mode on every
    ''' exit once the Try has started, including not-found and failed deletes, so the following save
    ''' inserts.
    ''' </summary>
    Private Sub DeleteData()
        Dim stSqlA As String
        Dim stSqlD As String
        ' F3 calls this directly even when the Delete button is disabled, so the right is checked
        ' here too.
        If mCandelete = "N" Then Exit Sub
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        stSqlA = ""
        stSqlD = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            stSqlA = "Select * From Arcomplain "
            stSqlA = stSqlA & " Where Docno=" & SqlParam("Docno") & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            stSqlD = "Delete From Arcomplain "
            stSqlD = stSqlD & " Where Docno=" & SqlParam("Docno") & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlD
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' Mode "P" shows the report and needs print rights; any other value opens the report designer
    ''' and needs design rights. The whole Arcomplain table, not just the displayed record, is
    ''' loaded into a table named Arcomplain and registered with Rep_arcomplain.mrt from the report
    ''' folder. An empty table stops a print with the not-found message, but the designer still
    ''' opens without data.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myDsA As DataSet
        Dim stReportPatch As String
        Dim myreport As Stimulsoft.Report.StiReport
        Dim stSqlA As String
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        myreport = New Stimulsoft.Report.StiReport
        stReportPatch = ""
        stReportPatch = myReportPath & "\Rep_arcomplain.mrt"

        stSqlA = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            stSqlA = "Select * From Arcomplain"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(stSqlA, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(stSqlA, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(stSqlA, myConn)
            End Select
            myDsA = New DataSet
            myAdapter.Fill(myDsA, "Arcomplain")
            If mChkprintdata = "P" Then
                If myDsA.Tables("Arcomplain").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The template is loaded and compiled with VB as its script language before the
            ' company and user variables are assigned, so the variables are set on the compiled
            ' report.
            myreport.ScriptLanguage = StiReportLanguageType.VB
            myreport.Load(stReportPatch)
            myreport.Compile()
            myreport("Companyname") = myCompanyName
            myreport("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            myreport("Companytel") = myCompanyTel
            myreport("Printname") = myUserName
            myreport.RegData(myDsA)
            If mChkprintdata = "P" Then
                myreport.Show()
            Else
                myreport.Design()
            End If
            ' The action is logged after the viewer or designer call, as "P" for print and "S" for
            ' design. The entry carries the document number currently in the form, even though the
            ' report covers all rows.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Select Case myDatabasetype
                Case 0
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                Case 1
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                Case 2
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
            End Select
            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A person code typed by hand is looked up when the field is left. An unknown code leaves the
    ''' typed code and the previous title and name in place.
    ''' </summary>
    Private Sub TxtPersoncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        If TxtPersoncode.Text.Length > 0 Then
            ShowPersoncode(TxtPersoncode.Text, "P")
        End If
    End Sub

    Private Sub BtnSeekPersoncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim myFrm As New Frm_seekpersoncode
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA, "P")
        End If
    End Sub

    ''' <summary>
    ''' The handling-person code uses the same Personcode lookup with type "S", which fills the
    ''' handling fields instead of the reporting ones.
    ''' </summary>
    Private Sub TxtServicecode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtManagecode.Leave
        If TxtManagecode.Text.Length > 0 Then
            ShowPersoncode(TxtManagecode.Text, "S")
        End If
    End Sub

    Private Sub BtnManagecode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManagecode.Click
        Dim myFrm As New Frm_seekpersoncode
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA, "S")
        End If
    End Sub

    ''' <summary>
    ''' Looks up one code in the Personcode table. Type "P" copies its code, title and name into the
    ''' reporting person fields; any other type fills the handling person fields. No match changes
    ''' nothing and shows no message.
    ''' </summary>
    Private Sub ShowPersoncode(ByVal SeekCode As String, ByVal mType As String)
        Dim stSqlA As String
        If SeekCode.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        stSqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            stSqlA = "Select * From Personcode Where Personcode=" & SqlParam("Personcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Personcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If mType = "P" Then
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                    TxtPersontitle.Text = mySqldr.Item("Persontitle")
                    TxtPersonname.Text = mySqldr.Item("Personname")
                Else
                    TxtManagecode.Text = mySqldr.Item("Personcode")
                    TxtManagetitle.Text = mySqldr.Item("Persontitle")
                    TxtManagename.Text = mySqldr.Item("Personname")
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The room chosen in the seek dialog goes through ShowArcard, which fills both the room code
    ''' and its linked document.
    ''' </summary>
    Private Sub BtnRoomcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRoomcode.Click
        Dim myFrm As New Frm_seekroomcode
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcard(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Looks up a room in the Roomcode table and copies its Roomcode and Refdoc columns into the
    ''' room and linked-document fields, both of which AddData and EditData require to be filled. A
    ''' room that is not found leaves the fields as typed.
    ''' </summary>
    Private Sub ShowArcard(ByVal SeekDoc As String)
        Dim stSqlA As String
        If SeekDoc.Length = 0 Then Exit Sub
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        stSqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            stSqlA = " Select * From Roomcode "
            stSqlA = stSqlA & " Where Roomcode = " & SqlParam("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Roomcode", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Refdoc")
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new numbered entry: forces Add mode, tells AddData to draw the number from the
    ''' counter, and shows a preview of the next number.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub

    ''' <summary>
    ''' Shows the next document number, the trimmed Arcomplaindocref prefix followed by RunDigit of
    ''' Arcomplaindocrun plus one, without changing the counter; the increment happens only when
    ''' AddData saves. Does nothing when automatic numbering is off.
    ''' </summary>
    Private Sub Rundoc()
        Dim stSqlA As String
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        stSqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            stSqlA = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stSqlA
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtDocno.Text = Trim(mySqldr.Item("Arcomplaindocref")) & RunDigit((mySqldr.Item("Arcomplaindocrun") + 1))
            End If
            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the room code field with text runs the same room lookup as the seek button.
    ''' </summary>
    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        If TxtRoomcode.Text.Length > 0 Then
            ShowArcard(TxtRoomcode.Text)
        End If
    End Sub

End Class
