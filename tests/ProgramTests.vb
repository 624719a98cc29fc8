Imports System.IO

''' <summary>Jobs 1-6: start, login, connection settings, language, about and the licence forms; the shared module's rules.</summary>
Public Class ProgramTests

    ''' <summary>Answers the file dialog that mOpen shows with mPath, as a user types the name and presses Open or Save.</summary>
    Friend Shared Sub WithFile(ByVal mDialog As FileDialog, ByVal mPath As String, ByVal mOpen As Action)
        ' mOpen is the action that brings the file dialog up. The callback then puts mPath into
        ' the dialog's own file-name box and clicks its own Open/Save button, so the dialog
        ' returns as if the user had chosen that file.
        Assert.True(WithDialog(Of Form)(mOpen,
            Sub(d)
                ' Both fields are private instance members of FileDialog, so GetField finds them
                ' only with Instance Or NonPublic.
                Dim mFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                CType(GetType(FileDialog).GetField("fileNameComboBox", mFlags).GetValue(mDialog), ComboBox).Text = mPath
                CType(GetType(FileDialog).GetField("openSaveButton", mFlags).GetValue(mDialog), Button).PerformClick()
            End Sub, "DialogForm"))
    End Sub

    ''' <summary>A file of the program's folder (Language\x.ns as Path.Combine parts).</summary>
    Friend Shared Function ProgramFile(ParamArray mParts() As String) As String
        ' Path.Combine takes one string array, so the startup folder is put in front of the parts.
        ' For example, ProgramFile("Language", "Frm_main.ns") gives
        ' StartupPath\Language\Frm_main.ns.
        Return Path.Combine({Application.StartupPath}.Concat(mParts).ToArray())
    End Function

    ''' <summary>The first rows again, and the company settings that the login read from them.</summary>
    Friend Shared Sub RestoreCompany()
        ' The rows go back first, because SetCompany reads the company table. The shared company
        ' values then match the table again for the next test.
        ResetDatabase()
        Using mLogin As New Frm_login
            ' SetCompany is private, so it is called by reflection. The login form is only
            ' created, never shown, and Using disposes of it.
            CallPrivate(mLogin, "SetCompany")
        End Using
    End Sub

    <Fact>
    Public Sub Start_ConnectsFromTheSettingsFilesAndLogsIn()
        Start()
        ' Start has to leave a connected MySQL database and user 001 logged in, because the other
        ' tests build on that state.
        Assert.StartsWith("C-Database Status : MySQL", Main.DataStatus.Text)
        Assert.Equal("[ User Name : 001 - Admin ]", Main.UserStatus.Text)
    End Sub

    <Fact>
    Public Sub Login_ListsProgramUsers_RefusesWrongPasswordAndMissingKey_ThenLoadsCompany()
        Start()
        ' User 002 has Prguser 'N' and 003 has 'Y'. The list checked at the end holds 001 and 003
        ' only, so only program users are offered.
        Query("Insert Into Personcode (Personcode,Personname,Prguser,Passwords) Values ('002','Clerk','N','x'),('003','Manager','Y','m')")
        ' Company values changed before the login let the test see that a correct login reads them
        ' into myCompanyName and myRunDigit.
        Query("Update Company Set Companyname='Login Co', Runningdigit=6")
        ' myActivate is shared state. It is kept here and put back in Finally, so the tests after
        ' this one see the activation they started with.
        Dim mActivate As String = myActivate
        Dim mItems As String() = Nothing
        Dim mKeyShown As Boolean
        Dim mAfterWrong, mAfterNoKey, mCompany, mDigits As String
        ' The status text is cleared so that the value checked at the end can only come from this
        ' login.
        Main.UserStatus.Text = ""
        Try
            Assert.True(WithDialog(Of Frm_login)(
                Sub() Press(Main, "ButtonItemLogin"),
                Sub(f)
                    mItems = f.ComboUserName.Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
                    mKeyShown = f.TxtKey.Visible
                    ' Index 0 is "001 : Admin", the first entry of the list.
                    f.ComboUserName.SelectedIndex = 0
                    f.TxtPassword.Text = "wrong"
                    f.Btnlogin.PerformClick()
                    mAfterWrong = LastMessage()
                    ' A fresh licence file: the right password without the activation key is refused.
                    f.TxtPassword.Text = "admin"
                    f.Btnlogin.PerformClick()
                    mAfterNoKey = LastMessage()
                    ' The user string stays empty after both refusals. The LogIn helper below
                    ' shows that a correct login sets it to "001 - Admin".
                    Assert.Equal("", myFormParameterStrA)
                    ' On an activated machine (ReadFile's "N") the same login goes through.
                    myActivate = "N"
                    f.Btnlogin.PerformClick()
                End Sub))
            ' The company values are read here, before RestoreCompany in Finally loads the
            ' original company over them.
            mCompany = myCompanyName
            mDigits = myRunDigit
        Finally
            myActivate = mActivate
            RestoreCompany()
        End Try
        Assert.Equal({"001 : Admin", "003 : Manager"}, mItems)
        Assert.True(mKeyShown)
        Assert.StartsWith("รหัสผ่านไม่ถูกต้อง", mAfterWrong)
        Assert.StartsWith("รหัส สำหรับ Activate", mAfterNoKey)
        Assert.Equal("[ User Name : 001 - Admin ]", Main.UserStatus.Text)
        Assert.Equal("Login Co", mCompany)
        Assert.Equal("6", mDigits)
        ' The whole run, including both refused attempts, may raise messages but none that starts
        ' with "Error :".
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("Error :"))
    End Sub

    ''' <summary>Closes the login dialog in the state that Frm_login leaves after a correct login of user 001.</summary>
    Friend Shared Sub LogIn(ByVal mLogin As Frm_login)
        ' Sets the same shared values that a correct login of user 001 leaves. Tests that need a
        ' logged-in main window therefore skip typing a password.
        myUserCode = "001"
        myUserName = "Admin"
        CallPrivate(mLogin, "SetCompany")
        ' Same form as the user part of the status bar, "001 - Admin".
        myFormParameterStrA = myUserCode & " - " & myUserName
        mLogin.Close()
    End Sub

    <Fact>
    Public Sub Datalogin_SavesTheSettingsThatTimerLoginConnectsWith()
        Start()
        Dim mFile As String = ProgramFile("DatabaseOption.txt")
        Dim mSaved As String = File.ReadAllText(mFile)
        ' Index 3 of the settings file holds the database name; the saved lines checked below have
        ' the typed name at that place.
        Dim mDatabase As String = File.ReadAllLines(mFile)(3)
        Try
            ' A database that does not exist: the test fails, and so does the main window's connection.
            Dim f As Frm_datalogin = Open(Of Frm_datalogin)("ButtonItemConn")
            Assert.True(f.RadioMySQL.Checked)
            Assert.Equal(mDatabase, f.TxtDatabase.Text)
            f.TxtDatabase.Text = "torririo_none"
            Press(f, "ToolStripTest")
            Assert.StartsWith("ไม่สามารถจัดการข้อมูล", LastMessage())
            Press(f, "ToolStripSave")
            Assert.False(f.Visible)
            ' Save writes all eight lines of the file, and only the fourth differs from the
            ' original.
            Assert.Equal({"2", "", "localhost", "torririo_none", "torririo", "torririo", "1", "S"}, File.ReadAllLines(mFile))
            ' Saving turns on the main window's login timer. The tests call its tick handler
            ' directly instead of waiting for the timer.
            Assert.True(Main.TimerLogin.Enabled)
            CallPrivate(Main, "TimerLogin_Tick", Main, EventArgs.Empty)
            Assert.Equal("N-Database Status : No Connection", Main.DataStatus.Text)
            ' Without a connection the login button refuses.
            Assert.False(WithDialog(Of Frm_login)(Sub() Press(Main, "ButtonItemLogin"), AddressOf LogIn))
            Assert.Equal("ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! ", LastMessage())

            ' The right database again, from the explorer bar's button: the test connects, and so
            ' does the main window, which then asks for the login.
            f = Open(Of Frm_datalogin)("BtnQConnect")
            Assert.Equal("torririo_none", f.TxtDatabase.Text)
            f.TxtDatabase.Text = mDatabase
            Press(f, "ToolStripTest")
            Assert.Equal("เชื่อมต่อฐานข้อมูลได้ ", LastMessage())
            Press(f, "ToolStripSave")
            ' This time the tick connects and brings up the login dialog, which LogIn answers.
            Assert.True(WithDialog(Of Frm_login)(Sub() CallPrivate(Main, "TimerLogin_Tick", Main, EventArgs.Empty), AddressOf LogIn))
            Assert.Equal("C-Database Status : MySQL [ Server Name : localhost ]  [ Database Name : " & mDatabase & " ]", Main.DataStatus.Text)
            ' The connection string is built from the server, database and user lines of the
            ' settings file, on port 3306.
            Assert.Equal("Server=localhost;Port=3306;Database=" & mDatabase & ";Uid=torririo;Pwd=torririo;", myStrConn)
        Finally
            ' The original settings are written back whatever happened, so the next Start connects
            ' to the real database.
            File.WriteAllText(mFile, mSaved)
            ' A main window left without a connection is made anew by the next Start.
            If Not Main.DataStatus.Text.StartsWith("C-") Then Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SetLanguage_ChoiceIsWrittenWhereReadProgramOptionFileReadsIt()
        Start()
        Dim mFile As String = ProgramFile("ProgramOption.txt")
        Dim mSaved As String = File.ReadAllText(mFile)
        ' The main window's tab, ribbon button, menu item, quick button and message, as its
        ' language timer shows them from Language\Frm_main.ns.
        Dim mItems As Func(Of String()) = Function() {"RibbonTabItem1", "ToolsBtnArcard", "mnuRoomtypecode", "BtnQ5"}.Select(Function(n) CStr(Member(Main, n).Text)).Concat({Msg(Main, "mConnectMsg")}).ToArray()
        Try
            ' The timer's first tick (every 1.5 s) takes note of the language shown at the start.
            CallPrivate(Main, "TimerShowLang_Tick", Main, EventArgs.Empty)
            ' The Thai texts are taken before the switch and compared again once TH is set back.
            Dim mThai() As String = mItems()
            Assert.True(WithDialog(Of Frm_setlanguage)(Sub() Press(Main, "ControlBtnLang"),
                Sub(f)
                    Assert.True(f.RadioTH.Checked)
                    f.RadioEN.Checked = True
                    f.BtnOK.PerformClick()
                End Sub))
            Assert.Equal("EN", myLanguage)
            ' ProgramOption.txt keeps its three key=value lines, and only the Language value
            ' changes.
            Assert.Equal({"Language=EN", "MaxWatermeter=4", "MaxElectricmeter=4"}, File.ReadAllLines(mFile))
            ' The tick applies the chosen language, so the next check sees the English column of
            ' Language\Frm_main.ns.
            CallPrivate(Main, "TimerShowLang_Tick", Main, EventArgs.Empty)
            Assert.Equal({"Codes", "Rental contract cards", "Room types", "Analysis", "Cannot connect to the database. Please check ! "}, mItems())
            ' Cancel keeps the choice.
            Assert.True(WithDialog(Of Frm_setlanguage)(Sub() Press(Main, "ControlBtnLang"),
                Sub(f)
                    Assert.True(f.RadioEN.Checked)
                    f.RadioOT.Checked = True
                    f.BtnCancel.PerformClick()
                End Sub))
            myLanguage = "TH"
            ' myLanguage is forced to TH, and reading the option file sets it back to EN. This
            ' shows that Cancel wrote nothing to the file.
            CallPrivate(Main, "ReadProgramOptionFile")
            Assert.Equal("EN", myLanguage)
            ' Back to TH: the TH column gives the window its Thai texts again.
            myLanguage = "TH"
            CallPrivate(Main, "TimerShowLang_Tick", Main, EventArgs.Empty)
            Assert.Equal(mThai, mItems())
            ' Element 0 is the ribbon tab and element 4 the connection message.
            Assert.Equal({"ระบบการตั้งรหัส", "ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! "}, {mThai(0), mThai(4)})
        Finally
            File.WriteAllText(mFile, mSaved)
            myLanguage = "TH"
            ' The timer's handler runs once more so the main window shows Thai texts for the tests
            ' that follow.
            CallPrivate(Main, "TimerShowLang_Tick", Main, EventArgs.Empty)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageFile_WrittenFromTheScreen_ShowsTheEditedEnglishColumn()
        Start()
        Dim mFile As String = ProgramFile("Language", "Frm_datalogin.ns")
        ' With no file, the screen writes one from its own texts; the lines are read right after
        ' Close.
        File.Delete(mFile)
        Try
            Dim f As Frm_datalogin = Open(Of Frm_datalogin)("ButtonItemConn")
            Dim mControls As Func(Of Frm_datalogin, String()) =
                Function(d) {d.Text, d.TabPage1.Text, d.GroupBoxType.Text, d.RadioMySQL.Text, d.LabelServer.Text, d.ChkConnect.Text, d.ToolStripSave.Text}
            Dim mThai() As String = mControls(f)
            f.Close()
            Dim mLines() As String = File.ReadAllLines(mFile)
            ' Each line has six comma-separated fields: group, control name, parent, then the TH,
            ' EN and OT texts. A fresh file repeats the screen's text in all three text fields.
            Assert.Contains("FRM,Frm_datalogin,Frm_datalogin," & mThai(0) & "," & mThai(0) & "," & mThai(0), mLines)
            Assert.Contains("RBT,RadioMySQL,GroupBoxType,MySQL,MySQL,MySQL", mLines)
            ' The EN column edited, and a line for a control that the screen does not have.
            Dim mEdited As List(Of String) = mLines.Select(
                Function(l)
                    Dim mField() As String = l.Split(","c)
                    ' Field 4 is the EN text, and it becomes "EN " plus field 3. For example,
                    ' "RBT,RadioMySQL,GroupBoxType,MySQL,MySQL,MySQL" becomes "…,MySQL,EN
                    ' MySQL,MySQL".
                    mField(4) = "EN " & mField(3)
                    Return String.Join(",", mField)
                End Function).ToList()
            mEdited.Add("LAB,LabelGone,TabPage1,x,EN gone,x")
            File.WriteAllLines(mFile, mEdited)

            myLanguage = "EN"
            f = Open(Of Frm_datalogin)("ButtonItemConn")
            ' All seven texts, from the window title down to the Save button, come from the edited
            ' EN column.
            Assert.Equal(mThai.Select(Function(t) "EN " & t).ToArray(), mControls(f))
            ' A line for an unknown control creates nothing on the screen.
            Assert.Empty(f.Controls.Find("LabelGone", True))
            ' Opening the screen in EN leaves the file exactly as written, extra line included.
            Assert.Equal(mEdited, File.ReadAllLines(mFile))
        Finally
            myLanguage = "TH"
            ' The main window's language timer shows TH again (it may have ticked while EN was set).
            CallPrivate(Main, "TimerShowLang_Tick", Main, EventArgs.Empty)
            File.Delete(mFile)
        End Try
    End Sub

    <Fact>
    Public Sub Language_CtrlL_SavesAnEditedTextThatTheScreenThenShows()
        Start()
        Dim mFile As String = ProgramFile("Language", "Frm_programlog.ns")
        File.Delete(mFile)
        Try
            Dim f As Frm_programlog = Open(Of Frm_programlog)("ToolsBtnProgramlog")
            ' Ctrl+L goes through the screen's private KeyDown handler, which opens the language
            ' editor for that screen's texts.
            Assert.True(WithDialog(Of Frm_language)(Sub() CallPrivate(f, "Frm_programlog_KeyDown", f, New KeyEventArgs(Keys.Control Or Keys.L)),
                Sub(l)
                    Dim mRow As DataGridViewRow = l.GridLang.Rows.Cast(Of DataGridViewRow)().First(
                        Function(r) CStr(r.Cells(l.ColGroup.Index).Value) = "TST" AndAlso CStr(r.Cells(l.ColKey.Index).Value) = "ToolStripShow")
                    ' The comma would split the line's fields. The screen later shows "Show  all",
                    ' so the saved comma became a space.
                    mRow.Cells(l.ColTH.Index).Value = "Show, all"
                    Press(l, "ToolStripSave")
                    Assert.False(l.Visible)
                End Sub))
            f.Close()
            f = Open(Of Frm_programlog)("ToolsBtnProgramlog")
            Assert.Equal("Show  all", f.ToolStripShow.Text)
            ' The main window's file ships: Ctrl+L on it lists every line of Language\Frm_main.ns.
            Messages.Clear()
            Assert.True(WithDialog(Of Frm_language)(Sub() CallPrivate(Main, "Frm_main_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.L)),
                Sub(l)
                    Assert.EndsWith(" : Frm_main", l.Text)
                    Assert.True(l.ToolStripSave.Enabled)
                    ' The grid has one row per line of the file.
                    Assert.Equal(File.ReadAllLines(ProgramFile("Language", "Frm_main.ns")).Length, l.GridLang.Rows.Count)
                    Dim mRow As DataGridViewRow = l.GridLang.Rows.Cast(Of DataGridViewRow)().First(
                        Function(r) CStr(r.Cells(l.ColGroup.Index).Value) = "MNU" AndAlso CStr(r.Cells(l.ColKey.Index).Value) = "mnuRoomtypecode")
                    Assert.Equal({"บันทึกรหัสประเภทห้องพัก", "Room types", "Room types"}, {CStr(mRow.Cells(l.ColTH.Index).Value), CStr(mRow.Cells(l.ColEN.Index).Value), CStr(mRow.Cells(l.ColOT.Index).Value)})
                End Sub))
            Assert.Empty(Messages)
        Finally
            File.Delete(mFile)
        End Try
    End Sub

    <Fact>
    Public Sub AboutCalculatorColourHideAndExit()
        Start()
        Dim a As Frm_about = Open(Of Frm_about)("ButtonItemAbout")
        Assert.Equal("TorriRio", a.LabelProgram.Text)
        Assert.Contains("Sample Soft Co., Ltd.", a.LabelCompany.Text)
        ' The About button on the control bar finds the open About window; a second one is not
        ' opened.
        Press(Main, "ControlBtnAbout")
        Assert.Single(Application.OpenForms.OfType(Of Frm_about)())

        Dim c As Frm_calculator = Open(Of Frm_calculator)("ButtonItemCal")
        ' The keys are 1, 2, ×, 3, =, which gives 12 × 3 = 36.
        For Each mKey As String In {"1", "2", "Multiply", "3", "Equals"}
            CType(c.Calc.Controls.Find("Btn" & mKey, True)(0), Button).PerformClick()
        Next
        Assert.Equal(36D, c.Calc.Value)

        ' Starting from Black makes the cycle known: each press moves to Blue, then Silver, then
        ' back to Black.
        Main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
        Dim mStyles As New List(Of DevComponents.DotNetBar.eStyle)
        For i As Integer = 1 To 3
            Press(Main, "ButtonItemColor")
            mStyles.Add(Main.StyleManager.ManagerStyle)
        Next
        Assert.Equal({DevComponents.DotNetBar.eStyle.Office2007Blue, DevComponents.DotNetBar.eStyle.Office2007Silver, DevComponents.DotNetBar.eStyle.Office2007Black}, mStyles.ToArray())

        Press(Main, "ControlBtnHide")
        Assert.False(Main.Visible)
        Assert.True(Main.NotifyIcon.Visible)
        ' The tray icon's click brings the window back and hides the icon again.
        CallPrivate(Main, "NotifyIcon_Click", Main.NotifyIcon, EventArgs.Empty)
        Assert.True(Main.Visible)
        Assert.False(Main.NotifyIcon.Visible)

        ' The login dialogs that the main window owns go first: closed, they are only hidden.
        For Each mOwned As Form In Main.OwnedForms
            mOwned.Dispose()
        Next
        ' Exit disposes of the main window. The next Start must therefore create a new one.
        Press(Main, "ButtonItemExit")
        Assert.True(Main.IsDisposed)
    End Sub

    <Fact>
    Public Sub ReadCpuid_ShowsTheMachineId_Unregister_ResetsTheLicenceForUserNSOnly()
        Start()
        Dim mId As String = ""
        ' Ctrl+Alt+R in the main window's KeyDown opens the machine-id dialog; the id is copied
        ' out before it closes.
        Assert.True(WithDialog(Of Frm_readcpuid)(Sub() CallPrivate(Main, "Frm_main_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.Alt Or Keys.R)),
            Sub(f) mId = f.TxtID.Text))
        ' The processor part of the id (five hex digits, then speed and cores) read without an error.
        Assert.Matches("^\[ " & Text.RegularExpressions.Regex.Escape(mySID) & " : [0-9A-F]{5} - [0-9]+ - ", mId)
        Assert.Empty(Messages)

        Dim mLicence As String = ProgramFile(myXFile)
        Dim mActivate As String = myActivate
        Try
            ' The licence file is given a line that is not this machine's serial.
            File.WriteAllText(mLicence, "not this machine's line")
            Dim mUnregister As Action = Sub() CallPrivate(Main, "Frm_main_KeyDown", Main, New KeyEventArgs(Keys.Control Or Keys.Alt Or Keys.U))
            ' With user 001 and the activation untouched, WithDialog's result is False and the
            ' file keeps its line.
            Assert.False(WithDialog(Of Frm_unregister)(mUnregister, Sub(f) f.BtnUnregister.PerformClick()))
            Assert.Equal("not this machine's line", File.ReadAllText(mLicence))
            myUserCode = "NS"
            myActivate = "N"
            ' With user NS and myActivate "N", unregistering sets myActivate to "Y" and rewrites
            ' the file to the single line mySN.
            Assert.True(WithDialog(Of Frm_unregister)(mUnregister, Sub(f) f.BtnUnregister.PerformClick()))
            Assert.Equal("Y", myActivate)
            Assert.Equal({mySN}, File.ReadAllLines(mLicence))
        Finally
            ' The user and the activation are restored, because the following tests expect user
            ' 001 and the original activation.
            myUserCode = "001"
            myActivate = mActivate
        End Try
    End Sub

    <Fact>
    Public Sub Licence_AFreshLicenceFileAsksForTheActivationKey()
        Start()
        Dim mLicence As String = ProgramFile(myXFile)
        Dim mActivate As String = myActivate
        Try
            File.Delete(mLicence)
            ' CreateFile writes a new licence file in place of the deleted one.
            CreateFile(myXFile)
            myActivate = "N"
            ' myActivate is set to "N" first, so the "Y" checked next must come from ReadFile on
            ' the fresh file.
            ReadFile(myXFile)
            Assert.Equal("Y", myActivate)
            Assert.Equal({mySN}, File.ReadAllLines(mLicence))
            ' No temporary file is left next to the licence file.
            Assert.False(File.Exists(mLicence & ".tmp"))
            myActivate = "N"
            ' ActivateNow on the same file also ends with myActivate "Y".
            ActivateNow(myXFile)
            Assert.Equal("Y", myActivate)
        Finally
            myActivate = mActivate
        End Try
    End Sub

    <Fact>
    Public Sub ModuleRules_AmountInWordsAndModes()
        Start()
        ' The cases cover a fraction (50 satang), 21 and 101, where a final one follows tens or
        ' hundreds, and eleven million.
        Assert.Equal("หนึ่งพันสองร้อยห้าสิบบาทห้าสิบสตางค์", ThaiBaht(1250.5D))
        Assert.Equal("ยี่สิบเอ็ดบาทถ้วน", ThaiBaht(21D))
        Assert.Equal("หนึ่งร้อยเอ็ดบาทถ้วน", ThaiBaht(101D))
        Assert.Equal("สิบเอ็ดล้านบาทถ้วน", ThaiBaht(11000000D))
        ' EngBaht takes the currency names from the shared settings; a whole amount ends with
        ' "Only".
        Assert.Equal("One Thousand Two Hundred Fifty BAHT And Fifty SATANG", EngBaht(1250.5D, myMaincurrency, mySubcurrency))
        Assert.Equal("Twenty One BAHT Only", EngBaht(21D, myMaincurrency, mySubcurrency))

        ' SetMode stores the mode in the title text. ChkMode reads it as "A", SwitchMode toggles A
        ' and E, and ShowFormText gives back the bare title.
        Dim mText As String = SetMode("Users", "Add")
        Assert.Equal("A", ChkMode(mText))
        mText = SwitchMode(mText)
        Assert.Equal("E", ChkMode(mText))
        mText = SwitchMode(mText)
        Assert.Equal("A", ChkMode(mText))
        Assert.Equal("Users", ShowFormText(mText))
        ' A title without a mode part gives an empty mode.
        Assert.Equal("", ChkMode("Users"))
    End Sub
End Class
