Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

''' <summary>
''' Database connection settings. Shows and saves DatabaseOption.txt beside the program, one value
''' a line in the order TimerLogin_Tick (Frm_main.LanguageFileAndTimers.vb) reads them: type
''' (0 Access, 1 SQL Server, 2 MySQL), database file, server, database, user, password, connect
''' flag (0 = do not connect), integrated security ("S" = user and password, anything else =
''' Windows login).
''' </summary>
Public Class Frm_datalogin

    '*Message*//
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' The three texts below start in Thai; MSG lines in the language file whose second field is
    ''' ADD, ERR or CON replace the save question, the error prefix and the connection message
    ''' respectively.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Shown after TestData has opened and closed a connection without an exception.
    ''' </summary>
    Dim mConnectMsg As String = "เชื่อมต่อฐานข้อมูลได้ "

    ''' <summary>
    ''' The language file is created and applied before ReadData fills the boxes. ReadData ends with
    ''' SetEnable, so the boxes that can be edited already match the loaded type when the form
    ''' appears.
    ''' </summary>
    Private Sub Frm_datalogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        Call CreateLanguageFileNoGrid(Me, TabControl)
        '
        Call SetLanguage()
        '
        Call ReadData()
        '
    End Sub

    Private Sub SetLanguage()
        Dim mLine As String
        Dim myStr() As String
        Dim mHead As String
        ' The translation file is named after the form. When it is missing, the built-in texts
        ' stay in use.
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        '
        If Not IO.File.Exists(mFile) Then
            Exit Sub
        End If
        '
        Using sr As IO.StreamReader = IO.File.OpenText(mFile)
            mLine = sr.ReadLine
            Do Until mLine Is Nothing
                myStr = Split(mLine, ",")
                mHead = Trim(myStr(0))
                '
                If mHead = "LAB" Or mHead = "BTN" Or mHead = "CHB" Or mHead = "TOT" Or mHead = "GRB" Or mHead = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, myStr)
                End If
                ' RBT lines carry the captions of the radio buttons that choose the database type.
                If mHead = "RBT" Then Call ShowLangRadio(Me, TabControl, myStr)
                If mHead = "FRM" Then Call ShowLangForm(Me, myStr)
                If mHead = "TST" Or mHead = "TSP" Then Call ShowLangToolStrip(Me, myStr)
                '
                If mHead = "MSG" Then
                    If myStr(1) = "ADD" Then mAddMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "CON" Then mConnectMsg = ShowLangMSG(myStr(1), myStr)
                End If
                mLine = sr.ReadLine
                ' Trim of the Nothing returned at end of file gives an empty string, so the end of
                ' the file and the first blank line both end the read. Lines after a blank line
                ' are ignored.
                If Trim(mLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Fills the boxes from DatabaseOption.txt. Without the file the boxes show the type now in
    ''' use and a connection on this machine.
    ''' </summary>
    Private Sub ReadData()
        Dim mFileName As String = Application.StartupPath & "\DatabaseOption.txt"
        Dim mLines As New List(Of String)
        '
        If File.Exists(mFileName) Then
            Using sr As StreamReader = File.OpenText(mFileName)
                Dim mLine As String = sr.ReadLine
                ' Every line is kept, however many there are; only the first eight are read below.
                Do Until mLine Is Nothing
                    mLines.Add(mLine)
                    mLine = sr.ReadLine
                Loop
            End Using
        End If
        '
        Do While mLines.Count < 8
            mLines.Add("")
        Loop
        '
        Select Case mLines(0)
            Case "0" : RadioAccess.Checked = True
            Case "1" : RadioSQLServer.Checked = True
            Case "2" : RadioMySQL.Checked = True
            ' Any first line other than 0, 1 or 2, including an empty one, falls back to the type
            ' now in use. Every myDatabasetype other than 0 or 1 selects MySQL.
            Case Else
                If myDatabasetype = 0 Then RadioAccess.Checked = True
                If myDatabasetype = 1 Then RadioSQLServer.Checked = True
                If myDatabasetype <> 0 And myDatabasetype <> 1 Then RadioMySQL.Checked = True
        End Select
        '
        TxtDatabaseFile.Text = mLines(1)
        TxtServer.Text = mLines(2)
        ' An empty server line shows localhost, so saving without touching the box writes
        ' localhost.
        If TxtServer.Text.Length = 0 Then TxtServer.Text = "localhost"
        TxtDatabase.Text = mLines(3)
        TxtUser.Text = mLines(4)
        TxtPassword.Text = mLines(5)
        ' As TimerLogin_Tick reads it: only "0" means no connection.
        ChkConnect.Checked = (mLines(6) <> "0")
        ' An empty line counts as "S", the default TimerLogin_Tick starts from.
        ChkIntegrated.Checked = (mLines(7).Length > 0 And mLines(7) <> "S")
        '
        Call SetEnable()
    End Sub

    ''' <summary>
    ''' The numbering matches the file's first line and myDatabasetype. With no radio checked, the
    ''' result is 2 (MySQL).
    ''' </summary>
    Private Function DatabaseType() As Integer
        If RadioAccess.Checked Then Return 0
        If RadioSQLServer.Checked Then Return 1
        Return 2
    End Function

    ''' <summary>
    ''' Access needs only the file box. SQL Server needs server and database, plus user and password
    ''' unless ChkIntegrated is checked. MySQL always needs all four. For example, type 1 with
    ''' ChkIntegrated checked disables TxtUser and TxtPassword.
    ''' </summary>
    Private Sub SetEnable()
        Dim mType As Integer = DatabaseType()
        TxtDatabaseFile.Enabled = (mType = 0)
        TxtServer.Enabled = (mType <> 0)
        TxtDatabase.Enabled = (mType <> 0)
        ' The check box keeps its state while disabled, and SaveData writes it for every type.
        ChkIntegrated.Enabled = (mType = 1)
        TxtUser.Enabled = (mType = 2 Or (mType = 1 And Not ChkIntegrated.Checked))
        TxtPassword.Enabled = TxtUser.Enabled
    End Sub

    ''' <summary>
    ''' One handler covers the three radios and the check box, so the enabled boxes follow every
    ''' change of type or login mode.
    ''' </summary>
    Private Sub RadioType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioAccess.CheckedChanged, RadioSQLServer.CheckedChanged, RadioMySQL.CheckedChanged, ChkIntegrated.CheckedChanged
        Call SetEnable()
    End Sub

    ''' <summary>
    ''' The connection string as TimerLogin_Tick builds it from the same eight values.
    ''' </summary>
    Private Function BuildConnString() As String
        Dim mStr As String = ""
        Dim mServer As String = Trim(TxtServer.Text)
        Select Case DatabaseType()
            Case 0
                mStr = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Trim(TxtDatabaseFile.Text)
            Case 1
                If ChkIntegrated.Checked Then
                    mStr = "Data Source=" & mServer & ";Initial Catalog=" & Trim(TxtDatabase.Text) & ";"
                    mStr &= "integrated Security=SSPI;Persist Security info=False;Trusted_Connection=Yes;"
                ElseIf Mid(mServer, 1, 1) Like "#" Or Mid(mServer, 5, 1) = ":" Then
                    ' A server given as an address goes over TCP/IP on port 1433.
                    mStr = "Data Source=" & mServer & ",1433;Network Library=DBMSSOCN;"
                    ' User and password are used as typed, not trimmed, just as SaveData writes
                    ' them.
                    mStr &= "Initial Catalog=" & Trim(TxtDatabase.Text) & ";User ID=" & TxtUser.Text & ";Password=" & TxtPassword.Text & ";"
                Else
                    mStr = "Data Source=" & mServer & ";Initial Catalog=" & Trim(TxtDatabase.Text) & ";"
                    mStr &= "Persist Security Info=True;User ID=" & TxtUser.Text & ";Password=" & TxtPassword.Text
                End If
            Case 2
                ' MySQL always goes to port 3306 here; the server box cannot carry another port
                ' into this string.
                mStr = "Server=" & mServer & ";Port=3306;Database=" & Trim(TxtDatabase.Text) & ";"
                mStr &= "Uid=" & TxtUser.Text & ";Pwd=" & TxtPassword.Text & ";"
        End Select
        Return mStr
    End Function

    Private Sub TestData()
        ' Declared as Object so that the same ConnectionString, Open, Close and Dispose calls
        ' reach whichever of the three connection classes is created.
        Dim mConn As Object = Nothing
        '
        Cursor.Current = Cursors.WaitCursor
        Try
            Select Case DatabaseType()
                Case 0 : mConn = New OleDbConnection
                Case 1 : mConn = New SqlConnection
                Case 2 : mConn = New MySqlConnection
            End Select
            ' The test uses the values now in the boxes, not the saved file, and writes nothing.
            mConn.ConnectionString = BuildConnString()
            mConn.Open()
            mConn.Close()
            Cursor.Current = Cursors.Default
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs whether Open succeeded or threw, so a failed test releases the connection too.
            If mConn IsNot Nothing Then mConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the eight lines and lets the main window's TimerLogin read them again: it connects
    ''' with the new settings, shows the status and the login.
    ''' </summary>
    Private Sub SaveData()
        ' Answering No leaves the file and the timer untouched.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        '
        Try
            ' File.CreateText replaces any existing DatabaseOption.txt completely.
            Using sw As StreamWriter = File.CreateText(Application.StartupPath & "\DatabaseOption.txt")
                sw.WriteLine(CStr(DatabaseType()))
                sw.WriteLine(Trim(TxtDatabaseFile.Text))
                sw.WriteLine(Trim(TxtServer.Text))
                sw.WriteLine(Trim(TxtDatabase.Text))
                sw.WriteLine(TxtUser.Text)
                sw.WriteLine(TxtPassword.Text)
                ' Written as 1 or 0. ReadData treats every value except 0 as connect, so the saved
                ' value reads back to the same check state.
                sw.WriteLine(IIf(ChkConnect.Checked, "1", "0"))
                ' W or S. ReadData checks the box for any non-empty value other than S, so W reads
                ' back as integrated.
                sw.WriteLine(IIf(ChkIntegrated.Checked, "W", "S"))
                sw.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' When the write fails, the form stays open and TimerLogin is not started.
            Exit Sub
        End Try
        '
        Dim mMain As Frm_main = TryCast(Me.MdiParent, Frm_main)
        If mMain IsNot Nothing Then
            mMain.TimerLogin.Enabled = True
        End If
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub ToolStripTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTest.Click
        Call TestData()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward, and Up moves it back with Shift+Tab. F2 saves, F5 tests
    ''' the connection and F9 closes.
    ''' </summary>
    Private Sub Frm_datalogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F5 Then
            Call TestData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' myFormParameterStrA carries this form's name to Frm_language, which edits the
                ' texts of that form.
                myFormParameterStrA = Me.Name
                Dim myFrm As New Frm_language
                myFrm.Location = New Point(myScreenX, myScreenY)
                myFrm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_datalogin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Drops the Enter character that KeyDown has already turned into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

End Class
