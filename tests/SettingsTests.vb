Imports System.IO
Imports MySql.Data.MySqlClient

''' <summary>Jobs 7-12: company and defaults, document numbers, users, permissions, program log, backup.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub Company_SavesTheSettingsThatTheProgramThenUses()
        Start()
        ' The option file is read before anything changes so that the Finally block can write it
        ' back byte for byte, whatever the assertions do.
        Dim mOption As String = ProgramTests.ProgramFile("ProgramOption.txt")
        Dim mSaved As String = File.ReadAllText(mOption)
        Try
            Dim f As Frm_company = Open(Of Frm_company)("ToolsBtnCompany")
            Assert.Equal("Sample Soft Co., Ltd.", f.TxtCompanyname.Text)
            Assert.Equal("5", f.ComboRunningdigit.Text)
            f.TxtCompanyname.Text = "Riverside Rooms"
            ' Index 4 of the digit list is stored as "7", as the row check below shows, and that
            ' value then sets the width RunDigit pads to.
            f.ComboRunningdigit.SelectedIndex = 4
            f.ComboSettax.SelectedIndex = 1
            f.TxtTaxrate.Value = 10D
            ' Index 2 of this list is written to the option file as MaxWatermeter=6, not to the
            ' Company table.
            f.ComboMaxWatermeter.SelectedIndex = 2
            Press(f, "ToolStripSave")
            Assert.True(f.IsDisposed)
            Dim mRow As DataRow = Query("Select * From Company").Rows.Cast(Of DataRow)().Single()
            ' Every column is turned into a string with CStr so that one array comparison covers
            ' them all; the tax rate comes back from the table as "10.00".
            Assert.Equal({"Riverside Rooms", "7", "2", "10.00"}, {mRow("Companyname"), mRow("Runningdigit"), mRow("Settax"), mRow("Taxrate")}.Select(Function(v) CStr(v)).ToArray())
            ' The program's shared values are checked straight after saving, with no reload, so
            ' the save must update them as well as the table.
            Assert.Equal("Riverside Rooms", myCompanyName)
            Assert.Equal(10D, myTaxrate)
            Assert.Contains("MaxWatermeter=6", File.ReadAllLines(mOption))
            ' Document numbers now run to seven digits.
            Assert.Equal("0000042", RunDigit(42))

            ' Answered No: nothing is saved.
            f = Open(Of Frm_company)("ToolsBtnCompany")
            f.TxtCompanyname.Text = "Not saved"
            ' The save asks for confirmation first; the "No" reply must leave the stored row
            ' untouched.
            Reply = "No"
            Press(f, "ToolStripSave")
            Assert.Equal("Riverside Rooms", Scalar("Select Companyname From Company"))
        Finally
            ' Restoring happens in this order: write the file back, make Main read it again so its
            ' settings match, then put the Company row back.
            File.WriteAllText(mOption, mSaved)
            CallPrivate(Main, "ReadProgramOptionFile")
            ProgramTests.RestoreCompany()
        End Try
    End Sub

    <Fact>
    Public Sub Docno_SavesThePrefixAndNumberThatAScreenNumbersFrom()
        Start()
        Dim f As Frm_docno = Open(Of Frm_docno)("ToolsBtnDocno")
        Assert.Equal("AP", f.TxtApcoderef.Text)
        f.TxtApcoderef.Text = "SUP"
        f.TxtApcoderun.Value = 41D
        f.TxtBillingdocref.Text = "RC"
        f.TxtBillingdocrun.Value = 7D
        Press(f, "ToolStripSave")
        Assert.True(f.IsDisposed)
        Dim mRow As DataRow = Query("Select * From Docno").Rows.Cast(Of DataRow)().Single()
        ' Arcoderef was not edited and still reads "AR", so the save keeps fields the test never
        ' touched.
        Assert.Equal({"SUP", "41", "RC", "7", "AR"}, {mRow("Apcoderef"), mRow("Apcoderun"), mRow("Billingdocref"), mRow("Billingdocrun"), mRow("Arcoderef")}.Select(Function(v) CStr(v)).ToArray())

        ' A new supplier is numbered from it: prefix and the next number in the company's five digits.
        Dim a As Frm_apcode = Open(Of Frm_apcode)("mnuApcode")
        Press(a, "BtnRundoc")
        ' The stored number 41 gives 42 as the next one, padded to five digits and joined to the
        ' prefix: "SUP" + "00042".
        Assert.Equal("SUP00042", a.TxtApcode.Text)
    End Sub

    <Fact>
    Public Sub Personcode_AddsEditsAndDeletesAUser_RefusesAnEmptyOrRepeatedCode()
        Start()
        Dim f As Frm_personcode = Open(Of Frm_personcode)("ToolsBtnPersoncode")
        ' The mode is read from the window title: "A" while adding, "E" once an existing user has
        ' been loaded.
        Assert.Equal("A", ChkMode(f.Text))
        Press(f, "ToolStripSave")
        Assert.Equal("ไม่มีการป้อนรหัสพนักงาน โปรดตรวจสอบ !", LastMessage())

        f.TxtPersoncode.Text = "007"
        f.TxtPersonname.Text = "Somchai"
        f.TxtDepart.Text = "Office"
        ' Index 0 is stored as "Y"; index 1, chosen below, is stored as "N".
        f.ComboPrguser.SelectedIndex = 0
        f.TxtPassword.Text = "pw7"
        Press(f, "ToolStripSave")
        Assert.Equal({"Somchai", "Office", "Y", "pw7"}, Query("Select Personname, Depart, Prguser, Passwords From Personcode Where Personcode='007'").Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
        ' A successful save in add mode empties the code box so the next user can be typed.
        Assert.Equal("", f.TxtPersoncode.Text)

        f.TxtPersoncode.Text = "007"
        f.TxtPersonname.Text = "Someone else"
        ' The screen is still in add mode, so a code that already exists is refused as a repeat
        ' and not saved over.
        Press(f, "ToolStripSave")
        Assert.Equal("ข้อมูลซ้ำ โปรดตรวจสอบ !", LastMessage())

        ' Leaving the code box finds the user, and the screen turns to Edit.
        f.TxtPersoncode.Text = "007"
        ' The Leave handler is called directly because no real change of focus takes place in the
        ' test.
        CallPrivate(f, "TxtPersoncode_Leave", f.TxtPersoncode, EventArgs.Empty)
        Assert.Equal("E", ChkMode(f.Text))
        Assert.Equal("Somchai", f.TxtPersonname.Text)
        f.TxtPersonname.Text = "Somchai K."
        f.ComboPrguser.SelectedIndex = 1
        ' The file dialog is made to return this image, so the button loads it into the picture
        ' box.
        ProgramTests.WithFile(f.OpenFileDialog, ProgramTests.ProgramFile("Language", "th.png"), Sub() f.BtnOpenFile.PerformClick())
        Assert.NotNull(f.Personpicture.Image)
        Press(f, "ToolStripSave")
        ' The picture is stored as raw bytes, so its length in the table must match the file's
        ' length.
        Assert.Equal({"Somchai K.", "N", File.ReadAllBytes(ProgramTests.ProgramFile("Language", "th.png")).Length.ToString()},
            Query("Select Personname, Prguser, Length(Personpicture) From Personcode Where Personcode='007'").Rows(0).ItemArray.Select(Function(v) CStr(v)).ToArray())
        f.TxtPersoncode.Text = "007"
        ' Loading the user again proves that the stored picture is read back into the box.
        CallPrivate(f, "TxtPersoncode_Leave", f.TxtPersoncode, EventArgs.Empty)
        Assert.NotNull(f.Personpicture.Image)

        ' The user list for the report, with the company's name.
        Press(f, "ToolStripPrint")
        Dim mReport As Stimulsoft.Report.StiReport = Stimulsoft.Report.StiReport.LastShown
        Assert.Equal("Show", mReport.ShownAs)
        ' The codes are sorted so that the row order of the report data does not matter; "001" is
        ' the user already present at start.
        Assert.Equal({"001", "007"}, mReport.Data.Single().Tables("Personcode").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Personcode"))).OrderBy(Function(c) c).ToArray())
        Assert.Equal("Sample Soft Co., Ltd.", mReport("Companyname"))
        ' The report window is closed so that it does not stay open for the tests that follow.
        mReport.Window.Close()

        f.TxtPersoncode.Text = "007"
        Press(f, "ToolStripDel")
        ' MySQL returns Count(*) as a 64-bit value, so it is compared with 0L.
        Assert.Equal(0L, Scalar("Select Count(*) From Personcode Where Personcode='007'"))
    End Sub

    ''' <summary>Picks a screen for the focused permission row in the Formname column's search dialog.</summary>
    Private Shared Sub PickForm(ByVal f As Frm_permission, ByVal mName As String)
        ' Clicking the Formname column's button opens the search dialog; WithDialog has to report
        ' that the dialog appeared and the inner steps ran.
        Assert.True(WithDialog(Of Frm_seekpermission)(Sub() f.RpFormname.PerformClick(f.GridView, Nothing),
            Sub(s)
                s.TxtSeek.Text = mName
                s.RadioButton4.Checked = True
                s.BtnSeek.PerformClick()
                ' Exactly one match is required, so the double-click below can only pick the named
                ' screen.
                Assert.Equal(1, s.GridView.RowCount)
                ' Double-clicking the found row writes that screen into the permission row that
                ' has focus.
                CallPrivate(s, "GridView_DoubleClick", s.GridView, EventArgs.Empty)
            End Sub))
    End Sub

    <Fact>
    Public Sub Permission_SavedRowsAreWhatOpenPermissionAndTheScreensObey()
        Start()
        Dim f As Frm_permission = Open(Of Frm_permission)("ToolsBtnPermit")
        Dim mView As DevExpress.XtraGrid.Views.Grid.GridView = f.GridView
        Press(f, "ToolStripSave")
        Assert.Equal("ไม่มีการป้อนรหัสผู้ใช้งาน โปรดตรวจสอบ !", LastMessage())

        ' User 002: every screen of the form list, all may be opened, none saved in.
        f.TxtUsercode.Text = "002"
        f.ActiveControl = f.GridControl
        ' With the grid active, this button fills it with all 51 screens of the form list.
        f.BtnAddAuto.PerformClick()
        f.CheckBoxOpenall.Checked = True
        Press(f, "ToolStripSave")
        ' MySQL counts a true comparison as 1, so the sums give how many rows may be opened and
        ' how many may be saved in: 51, 51 and 0.
        Assert.Equal({"51 51 0"}, Query("Select Count(*), Sum(Canopen='Y'), Sum(Canadd='Y') From Permission Where Usercode='002'").Rows.Cast(Of DataRow)().Select(Function(r) String.Join(" ", r.ItemArray)).ToArray())

        ' User 001: Frm_docno and Frm_calccard may not be opened; Frm_company may be opened but not saved.
        f.TxtUsercode.Text = "001"
        f.ActiveControl = f.GridControl
        ' The focus moves one row at a time, so each picked screen goes into its own row.
        mView.MoveFirst()
        PickForm(f, "Frm_docno")
        mView.MoveNext()
        PickForm(f, "Frm_calccard")
        mView.MoveNext()
        PickForm(f, "Frm_company")
        ' Only Frm_company gets the open tick "1"; the other two keep the default and are stored
        ' as N.
        mView.SetFocusedRowCellValue(mView.Columns("Canopen"), "1")
        Press(f, "ToolStripSave")
        ' The grid's 1 and 0 are stored as Y and N, and the screen's title is filled in next to
        ' each form name.
        Assert.Equal({"Frm_calccard ประมวลผลใบแจ้งหนี้ค่าเช่าห้องพัก N N", "Frm_company ตั้งค่าเริ่มต้นระบบ Y N", "Frm_docno ตั้งค่าเลขที่เอกสาร N N"},
            Query("Select Formname, Formtext, Canopen, Canadd From Permission Where Usercode='001' Order By Formname").Rows.Cast(Of DataRow)().Select(
                Function(r) String.Join(" ", r.ItemArray)).ToArray())
        ' Frm_personcode has no row for user 001 and still gives "Y", so a missing row counts as
        ' allowed.
        Assert.Equal({"N", "Y", "Y"}, {OpenPermission("Frm_docno"), OpenPermission("Frm_company"), OpenPermission("Frm_personcode")})
        ' A refused screen is never created, so Open returns Nothing.
        Assert.Null(Open(Of Frm_docno)("ToolsBtnDocno"))
        Press(Main, "RibbonTabItem3")
        Press(Main, "ToolsBtnCardcalc")
        ' Frm_calccard is reached through its ribbon tab and two buttons; after these presses it
        ' must not be among the open screens.
        Press(Main, "BtnQ2")
        Assert.Null(Screen(Of Frm_calccard)())
        Dim c As Frm_company = Open(Of Frm_company)("ToolsBtnCompany")
        ' Canadd is N for Frm_company, so the screen opens with its save button turned off.
        Assert.False(c.ToolStripSave.Enabled)

        ' Read back on the permission screen when the code is entered.
        f.TxtUsercode.Text = "001"
        CallPrivate(f, "TxtUsercode_Leave", f.TxtUsercode, EventArgs.Empty)
        ' Reading the user back turns Y and N into 1 and 0 again in the grid.
        Assert.Equal({"Frm_calccard 0", "Frm_company 1", "Frm_docno 0"}, Enumerable.Range(0, mView.RowCount).Select(
            Function(i) mView.GetRowCellValue(i, "Formname") & " " & mView.GetRowCellValue(i, "Canopen")).OrderBy(Function(t) t).ToArray())
    End Sub

    <Fact>
    Public Sub Programlog_ListsWhatSaveLogWroteBetweenTwoDays_AndClearsThatRange()
        Start()
        Using mConn As New MySqlConnection(myStrConn)
            mConn.Open()
            Dim mTr As MySqlTransaction = mConn.BeginTransaction()
            ' SaveLogMySQL writes inside the caller's transaction, so the row exists only after
            ' the commit; it records today's date and the current user, 001 Admin.
            SaveLogMySQL("Rooms", "Frm_roomcode", "R101", "E", "", mConn, New MySqlCommand, mTr)
            mTr.Commit()
        End Using
        ' A second row two months old is added to test the date filter.
        Query("Insert Into Programlog (Days,Times,Usercode,Username,Formname,Formtext,Docno,Actions) Values (@d,'08:00:00','002','Clerk','Frm_billing','Receipts','RE001','D')", "@d", Today.AddMonths(-2))

        Dim f As Frm_programlog = Open(Of Frm_programlog)("ToolsBtnProgramlog")
        ' The grid's empty new-entry row is skipped so that it is not counted as a log line.
        Dim mRows As Func(Of String()) = Function() f.GridLog.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(
            Function(r) String.Join(" ", {"Usercode", "Username", "Formname", "Formtext", "Docno", "Actions"}.Select(Function(c) CStr(r.Cells(c).Value)))).ToArray()
        ' On opening, the screen shows only today's lines, so the old row does not appear.
        Assert.Equal({"001 Admin Frm_roomcode Rooms R101 E"}, mRows())
        Assert.Equal(Today, CDate(f.GridLog.Rows(0).Cells("Days").Value))

        f.TxtDays.Value = Today.AddMonths(-3)
        f.TxtEndday.Value = Today.AddMonths(-1)
        ' The range from three months back to one month back holds only the row from two months
        ' ago.
        Press(f, "ToolStripShow")
        Assert.Equal({"002 Clerk Frm_billing Receipts RE001 D"}, mRows())
        Press(f, "ToolStripDel")
        Assert.Empty(mRows())
        ' The delete clears only the date range on show; today's line is left in the table.
        Assert.Equal({"Frm_roomcode"}, Query("Select Formname From Programlog").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToArray())
        Press(f, "ToolStripDel")
        ' A second delete over the now empty range finds nothing and shows a message instead.
        Assert.Equal("ไม่พบข้อมูล โปรดตรวจสอบ !", LastMessage())
    End Sub

    <Fact>
    Public Sub Backup_OnMySQLStartsTheBackupProgram_WhichDumpsTheDatabase()
        Start()
        ' A row with Thai text is added so the dump can be checked for the exact characters.
        Query("Insert Into Floorcode (Floorcode, Floordes) Values ('F9', 'ชั้นเก้า ริมน้ำ')")
        Dim mFolder As String = ProgramTests.ProgramFile("Backup")
        ' The files already in the folder are noted so that only the dump made by this backup is
        ' read and later deleted.
        Dim mBefore() As String = Directory.GetFiles(mFolder, "*.sql")
        Dim mDump As String = ""
        Try
            Press(Main, "RibbonTabItem6")
            Press(Main, "ToolsBtnBackup")
            ' The backup program runs on its own: wait (at most a minute) until its dump is complete.
            Dim mUntil As Date = Now.AddMinutes(1)
            ' The wait stops on a finished dump, on any message shown by this program, or after
            ' one minute.
            Do While Not mDump.Contains("-- Dump completed") AndAlso LastMessage() = "" AndAlso Now < mUntil
                Threading.Thread.Sleep(200)
                ' Window messages are handled during the wait so the program can react while the
                ' backup runs.
                Pump()
                Dim mFile As String = Directory.GetFiles(mFolder, "*.sql").Except(mBefore).FirstOrDefault()
                ' The dump may still be growing, so it is read again on every pass until its
                ' closing line appears.
                If mFile IsNot Nothing Then mDump = File.ReadAllText(mFile)
            Loop
        Finally
            ' Its message box (the file it wrote) is in its own process, which Mono names mono-sgen:
            ' the one whose command line runs this program's MySqlBackup.exe is ended here.
            For Each mProcess As Diagnostics.Process In Diagnostics.Process.GetProcessesByName("mono-sgen")
                Try
                    ' On Linux, /proc/<id>/cmdline holds the process's command line, which shows
                    ' which program it runs.
                    Dim mCommand As String = File.ReadAllText("/proc/" & mProcess.Id & "/cmdline")
                    ' Both the startup path and the program name must match, so other Mono
                    ' processes are left running.
                    If mCommand.Contains(Application.StartupPath) AndAlso mCommand.Contains("MySqlBackup.exe") Then mProcess.Kill()
                Catch ex As IOException
                    ' A process that ended meanwhile.
                End Try
            Next
            ' New dumps are deleted so the folder is left as it was before the test.
            For Each mFile As String In Directory.GetFiles(mFolder, "*.sql").Except(mBefore)
                File.Delete(mFile)
            Next
        End Try
        Assert.Equal("", LastMessage())
        Assert.Null(Screen(Of Frm_backup)())
        ' The dump must hold the inserted row with its Thai text unchanged.
        Assert.Contains("('F9','ชั้นเก้า ริมน้ำ')", mDump)
    End Sub
End Class
