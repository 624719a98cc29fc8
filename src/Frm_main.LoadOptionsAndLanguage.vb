' Startup code for the main form. The window is sized to the primary screen, and a set of shared
' global settings gets default values. The option files are then read, and their values override
' those defaults. The language chosen there sets the report folder and the flag image, and with
' the version it decides whether the language and help controls are shown. The steps depend on
' order: ReadProgramOptionFile must run before SetLanguage, because SetLanguage reads myLanguage.
Imports System.IO
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuApgroupcode As DevComponents.DotNetBar.ButtonItem
    Private WithEvents mnuApcode As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ToolsBtnTransferroom As DevComponents.DotNetBar.ButtonX
    Private WithEvents ToolsBtnReprent As DevComponents.DotNetBar.ButtonX
    Private WithEvents ToolsBtnRepprocess As DevComponents.DotNetBar.ButtonX
    Private WithEvents ToolsBtnRepmoney As DevComponents.DotNetBar.ButtonX
    Private WithEvents ToolsBtnBackup As DevComponents.DotNetBar.ButtonX


#Region "โหลดโปรแกรม"
    ''' <summary>
    ''' Defaults are assigned before the option files are read, so any value found in a file
    ''' replaces the default. If a file is missing, the default stays.
    ''' </summary>
    Private Sub Frm_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---------------------------------------------
        Call SetForm()
        '---------------------------------------------
        myCompanyName = "Sample Soft Co., Ltd."
        myCompanySName = "SP"
        myCompanyAddr1 = "เลขที่ 1/1 หมู่ 1 ตำบล ตัวอย่าง"
        myCompanyAddr2 = "อำเภอ ตัวอย่าง จังหวัดตัวอย่าง 10000"
        myCompanyTel = "000-000000"
        myCompanyFax = "000-000001"
        myCompanyMail = "info@samplesoft.example"
        myCompanyWeb = "http://www.samplesoft.example"
        myCompanyTax = "0000000000000"
        myTaxrate = 7
        mySetTax = "1"
        myRunDoc = "Y"
        myRunDigit = "5"
        myClearText = "Y"
        myFormcolor = "1"
        mySeekauto = "Y"
        myLogclear = 15
        myUserCode = "001"
        myUserName = "Admin"
        myMaincurrency = "BAHT"
        mySubcurrency = "SATANG"
        UserStatus.Text = ""
        '------------
        myPricetype = "A"
        myPrintbilltype = "H"
        myWaterrate = 5
        myElectricrate = 10
        '------------
        TimerClose.Enabled = False
        '------------------------------

        Call ReadDatabaseOptionFile()
        ' Sets myLanguage, myMaxWatermeter and myMaxElectricmeter from the program option file.
        ' SetLanguage on the next line depends on myLanguage being final at that point.
        Call ReadProgramOptionFile()
        Call SetLanguage()
        Call SetFilepath()
        Call CreateFile(myXFile)
        Call ReadFile(myXFile)

        'ซ่อนเลือกภาษา
        If myVersion = "SS" Then
            ' This forces Thai for the "SS" version after SetLanguage has already run.
            ' ReadProgramOptionFile applies the same rule, but only when its file exists, because
            ' it exits early otherwise.
            myLanguage = "TH"
            ControlBtnLang.Visible = False
        Else
            ControlBtnLang.Visible = True
        End If

        '-----------------------------
        If myLanguage = "TH" Then
            ' Help controls are shown only for Thai. Every other language value, including an
            ' unrecognised one, hides them.
            ControlBtnHelp.Visible = True
            ButtonItemHelp.Visible = True
        Else
            ControlBtnHelp.Visible = False
            ButtonItemHelp.Visible = False
        End If
        '-----------------------------
        TimerLogin.Interval = 2000
        TimerLogin.Enabled = True
        MainRibbonControl.Focus()
        MainRibbonControl.SelectFirstVisibleRibbonTab()
        '-----------------------------------------------------------
        ButtonItemUnregis.Visible = False
        '---------------------------------
        Try
            ' Any exception from the browser control or from navigation is swallowed, so loading
            ' continues even when the page cannot be reached.
            WebBrowser.ScriptErrorsSuppressed = True
            WebBrowser.Navigate("http://www.samplesoft.example")
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Fits the form to the whole primary screen. Mid takes 4 characters from position 18 of the OS
    ''' name. For "Microsoft Windows 11 Pro" that gives " 11 ", trimmed to "11", and for "Microsoft
    ''' Windows 7 64-bit Starter" it gives "7 6". On a 1920x1080 screen the height becomes 1032 when
    ''' the result is "11" and 1042 otherwise. Screens 768 pixels tall or less get the full height.
    ''' </summary>
    Private Sub SetForm()

        Dim myXVersion As String
        Dim myScreen_width, myScreen_height As Integer

        '-------------------------------------
        'OSFullName :   Microsoft Windows 7 64-bit Starter
        'ตัดเอาเฉพาะ เลขที่ 7 ด้านบน
        '-------------------------------------
        myXVersion = Trim(Mid(My.Computer.Info.OSFullName, 18, 4))
        myScreen_width = Screen.PrimaryScreen.Bounds.Width
        myScreen_height = Screen.PrimaryScreen.Bounds.Height

        '-------------------------------------
        Me.Width = myScreen_width
        If myScreen_height > 768 Then
            If myXVersion = "11" Then
                Me.Height = myScreen_height - 48
            Else
                Me.Height = myScreen_height - 38
            End If

        Else
            Me.Height = myScreen_height

        End If

        '----------------------------------------------------------------
        If myScreen_width < 1025 Then
            ExplorerBar.Visible = False
            myScreenX = 0
            '-----------
        End If

        'Form คำอธิบาย - Explorer bar
        '--------------------------------------------

        Me.Location = New Point(0, 0)
        '----------------------------
    End Sub

    ''' <summary>
    ''' On screens taller than 768 pixels, sets a fixed 1152x753 window offset by a quarter of the
    ''' screen width and an eighth of its height. On 1920x1080 that places it at (480, 135). Smaller
    ''' screens get a full-screen window at the origin.
    ''' </summary>
    Private Sub SetFormMin()
        Dim myScreenX, myScreenY As Integer
        Dim myPrimaryX, myPrimaryY As Integer
        '--------------------------------------------

        myScreenX = Screen.PrimaryScreen.Bounds.Width

        myScreenY = Screen.PrimaryScreen.Bounds.Height
        '----------
        If myScreenY > 768 Then
            myScreenX = 1152
            myScreenY = 753
            Me.Width = myScreenX
            Me.Height = myScreenY
            '---------------- 
            myPrimaryX = Screen.PrimaryScreen.Bounds.Width

            myPrimaryY = Screen.PrimaryScreen.Bounds.Height

            ' CInt rounds half to even, so on a 1366-wide screen 341.5 becomes 342.
            Me.Location = New Point(CInt(myPrimaryX / 4), CInt(myPrimaryY / 8))
        Else
            Me.Width = myScreenX
            Me.Height = myScreenY
            Me.Location = New Point(0, 0)
        End If
        '--------------------------------------------


    End Sub

    ''' <summary>
    ''' Does the same sizing as SetForm, but leaves the explorer bar alone. It also switches
    ''' StartPosition to Manual so the explicit location is used.
    ''' </summary>
    Private Sub SetFormMax()
        Dim myXVersion As String
        Dim myScreen_width, myScreen_height As Integer

        '--------------------------------
        'OSFullName :   Microsoft Windows 7 64-bit Starter
        'ตัดเอาเฉพาะ เลขที่ 7 ด้านบน
        '-------------------------------------
        myXVersion = Trim(Mid(My.Computer.Info.OSFullName, 18, 4))
        myScreen_width = Screen.PrimaryScreen.Bounds.Width
        myScreen_height = Screen.PrimaryScreen.Bounds.Height
        '-------------------------------------

        Me.Width = myScreen_width
        If myScreen_height > 768 Then
            If myXVersion = "11" Then
                Me.Height = myScreen_height - 48
            Else
                Me.Height = myScreen_height - 38
            End If
            '-------------------------------------
        Else
            Me.Height = myScreen_height
        End If

        StartPosition = FormStartPosition.Manual

        Me.Location = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' Reads "name=value" lines from the program option file. Only Language, MaxWatermeter and
    ''' MaxElectricmeter are used, and names are matched exactly, including case. If the file is
    ''' missing, the current values and the "SS" language rule are both left as they are. Any error
    ''' while opening or reading the file is swallowed.
    ''' </summary>
    Private Sub ReadProgramOptionFile()
        Dim myXFilename As String
        '-------------------------------------
        Dim TextReader As System.IO.StreamReader
        Dim myString As String
        Dim AllStr() As String
        Dim myXName, myXValue As String
        '-------------------------------------
        Try
            ' The file is looked up in the folder the program started from, not in the current
            ' directory.
            myXFilename = Application.StartupPath & "\ProgramOption.txt"
            If Not File.Exists(myXFilename) Then
                Exit Sub
            End If
            TextReader = File.OpenText(myXFilename)
            Using (TextReader)
                '-----------------------------------
                myString = TextReader.ReadLine()
                '------------------------------------
                Do Until myString Is Nothing
                    ' "Language = EN" splits into "Language " and " EN", which trim to the name
                    ' "Language" and the value "EN".
                    AllStr = Split(myString, "=")
                    '------------------------------------
                    Try
                    myXName = Trim(AllStr(0))
                    ' A line without "=" has no AllStr(1) and throws here. Only that line is
                    ' skipped, and reading goes on with the next one. A value that contains
                    ' "=" is cut at that character.
                    myXValue = Trim(AllStr(1))
                    '-----------------------------------
                    If myXName = "Language" Then
                        ' The value is stored as read, without checks. SetLanguage acts only on
                        ' TH, EN and OT.
                        myLanguage = myXValue
                    End If
                    '-----------------------------------
                    If myXName = "MaxWatermeter" Then
                        ' CInt rounds a decimal and throws on text that is not a number. That line
                        ' is then skipped.
                        myMaxWatermeter = CInt(myXValue)
                    End If
                    '-----------------------------------
                    If myXName = "MaxElectricmeter" Then
                        myMaxElectricmeter = CInt(myXValue)
                    End If
                    Catch
                    End Try
                    '------------------------------------
                    myString = TextReader.ReadLine()
                    ' Blank lines are passed over, and the loop ends at end of file. Settings
                    ' below a blank line are still read.
                    Do While myString IsNot Nothing AndAlso Trim(myString).Length = 0
                        myString = TextReader.ReadLine()
                    Loop
                    '------------------------------------
                Loop
                TextReader.Close()
                '---------------------------
            End Using
            '----------------------------
            If myVersion = "SS" Then
                myLanguage = "TH"
            End If
            '------------------------------
        Catch
        End Try
    End Sub
    '---------------------------------------------
    Private Sub SetLanguage()

        '---------------------------------------------
        If myLanguage = "TH" Then
            ' Each recognised language sets its own report folder and flag image. With any other
            ' value, myReportPath keeps its earlier value, the image is not changed, and
            ' ReadLanguageFile is still called. The image file must exist under the Language
            ' folder, because Image.FromFile throws otherwise and this method catches nothing.
            myReportPath = Application.StartupPath & "\ReportsTH"
            ControlBtnLang.Image = Image.FromFile(Application.StartupPath & "/Language/th.png")
        End If

        If myLanguage = "EN" Then
            myReportPath = Application.StartupPath & "\ReportsEN"
            ControlBtnLang.Image = Image.FromFile(Application.StartupPath & "/Language/us.png")
        End If

        If myLanguage = "OT" Then
            myReportPath = Application.StartupPath & "\ReportsOT"
            ControlBtnLang.Image = Image.FromFile(Application.StartupPath & "/Language/ot.png")
        End If

        '------------------------------------------
        Call ReadLanguageFile()
    End Sub

#End Region

End Class
