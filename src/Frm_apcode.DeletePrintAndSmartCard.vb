' Deletes, prints or designs the Apcode record named in TxtApcode, picks or clears its picture,
' and fills the form from a smart card reader. Each database method builds a new connection and
' command of the provider chosen by myDatabasetype, in the form-level fields myConn, myCmd, myTr
' and mySqldr, which these methods share. For the card, BtnSmartCard starts an external reader
' program and arms TimerSmartcard. After mySmartcardTime the tick reads id.txt from the startup
' folder, fills the fields, looks up the record by ID and loads the matching photo. mPathfile and
' mByte hold the current picture path and bytes across these steps.
Imports Stimulsoft.Report
Imports System.IO
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    Private Function GetParamName(ByVal mName As String) As String
        '== OleDb uses positional parameters
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        '== Delete
        DeleteData()
    End Sub
    ''' <summary>
    ''' Removes the Apcode row matching TxtApcode in one ReadCommitted transaction. It first reads
    ''' the row to confirm it exists, then deletes it, commits and calls ClearText. The permission,
    ''' empty-code and Yes/No checks run before any connection is opened.
    ''' </summary>
    Private Sub DeleteData()
        '== Delete Record
        Dim mySqlstr As String
        Dim myException As Exception

        '== Check Role
        If mCandelete = "N" Then
            Exit Sub
        End If

        '== Check Empty
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '== Display Yes/No
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 the SQL Server client and 2 the MySQL client. The same value later
        ' picks the placeholder style in GetParamName.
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
        mySqlstr = ""
        Try

            With myConn
                '====== Open DataBase
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '== Begin Transaction
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '== Check Exist
            mySqlstr = "Select * From  Apcode Where Apcode=" & GetParamName("Apcode")
            ' The existence check runs on the same connection and transaction as the delete.
            ' SqlClient rejects a command that has no Transaction set while the connection has an
            ' open transaction.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(GetParamName("Apcode"), TxtApcode.Text)
                mySqldr = .ExecuteReader
                ' Read moves to the first row; HasRows then tells whether the query returned any
                ' row at all.
                mySqldr.Read()
                ' When no row is found, the method leaves here. The Finally block below still
                ' runs, so the mode text and mChkrundoc are reset on this path too.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                ' The reader is closed before the delete runs because one connection allows only
                ' one open reader.
                mySqldr.Close()
            End With

            '== Delete Data
            mySqlstr = "Delete From Apcode "
            mySqlstr = mySqlstr & "Where Apcode=" & GetParamName("Apcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(GetParamName("Apcode"), TxtApcode.Text)
                .ExecuteNonQuery()
            End With

            ' Commit runs only after ExecuteNonQuery has returned. An exception in either query
            ' goes to the Catch, and nothing is committed.
            myTr.Commit()
            myConn.Close()
            ClearText()

        Catch myException

            '== Display Exception Message
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            ' The rollback has its own empty Catch, so a failure here adds no second message. This
            ' covers an error raised before BeginTransaction, or a transaction that can no longer
            ' be rolled back.
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally
            ' Runs on every path once the Try is entered: success, not found or error.
            mChkrundoc = "N"
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        '== Print Data
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        '== Design Data
        PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" previews the report and any other value opens the report designer. Each is gated by its
    ''' own permission flag. The row matching TxtApcode fills DataSet table "Apcode", which is
    ''' registered with Rep_apcode.mrt from myReportPath.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myReport As StiReport = New StiReport
        Dim mReportName As String = myReportPath & "\Rep_apcode.mrt"

        Dim mySqlstr As String = ""

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            '== Open Database
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '== Show Data
            mySqlstr = "Select * From Apcode Where Apcode=" & GetParamName("Apcode")

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlstr, myConn)
            End Select
            ' The parameter is added after the provider-specific command is created, using the
            ' same GetParamName value as the SQL text.
            myAdapter.SelectCommand.Parameters.AddWithValue(GetParamName("Apcode"), TxtApcode.Text)

            Dim myDs As DataSet = New DataSet
            myAdapter.Fill(myDs, "Apcode")

            ' Only the preview needs a matching row. Design mode opens even with an empty table,
            ' so the layout can be edited without a record.
            If mChkprintdata = "P" Then
                If myDs.Tables("Apcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The script language is set before Load and Compile. The named values below are
            ' assigned on the compiled report.
            myReport.ScriptLanguage = StiReportLanguageType.VB
            myReport.Load(mReportName)
            myReport.Compile()

            myReport.Item("Companyname") = myCompanyName
            ' The two address lines are joined with one space, e.g. "A" and "B" give "A B".
            myReport.Item("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            myReport.Item("Companytel") = myCompanyTel
            myReport.Item("Printname") = myUserName
            myReport.RegData(myDs)

            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.Close()

        Catch myException As Exception
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the lookup form modally at myScreenX, myScreenY. After it closes, the result is read
    ''' from myFormParameterStrA; a blank or whitespace-only value loads nothing.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        '== Seek Apcode
        Dim frm As Frm_seekapcode = New Frm_seekapcode
        frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        frm.ShowDialog(Me)
        frm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowApcode(myFormParameterStrA)
        End If
    End Sub

    Private Sub BtnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenFile.Click
        ' FilterIndex is 1-based, so index 1 preselects the jpg entry, the first of the four
        ' filters.
        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|BitStp files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.ShowDialog()
        mPathfile = OpenFileDialog.FileName
        ' A cancelled dialog leaves FileName empty, so the current picture stays. mPathfile is
        ' still set to the empty name.
        If mPathfile.Length > 0 Then
            Dim mOldImage As Image = Picture.Image
            ' The new image is shown before the old one is disposed, so the PictureBox never
            ' paints a disposed image. Image.FromFile keeps the file locked while the image lives.
            Picture.Image = Image.FromFile(mPathfile)
            If mOldImage IsNot Nothing Then mOldImage.Dispose()
        End If
        ' FileName is reset so the next dialog opens without the previous selection.
        OpenFileDialog.FileName = ""
    End Sub

    Private Sub BtnClearImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearImg.Click
        '== Check Null
        If Picture.Image Is Nothing Then Exit Sub
        If MessageBox.Show(mDeletePicture, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' The control is detached from the image before disposing it. mPathfile is cleared so
            ' no path is kept for a removed picture.
            Dim mOldImage As Image = Picture.Image
            Picture.Image = Nothing
            If mOldImage IsNot Nothing Then mOldImage.Dispose()
            mPathfile = ""
        End If
    End Sub

    ''' <summary>
    ''' Clears the picture, starts the reader program from the startup folder and arms
    ''' TimerSmartcard. The results are read later in the tick, not here.
    ''' </summary>
    Private Sub BtnSmartCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSmartCard.Click
        '== Open Smartcard Reader
        Try
            ' The reader is not started again when the ID field already holds the ID in id.txt. The
            ' check is skipped while id.txt does not exist yet.
            If Trim(TxtApidcard.Text).Length > 0 AndAlso File.Exists(Application.StartupPath & "\id.txt") Then
                If Trim(TxtApidcard.Text) = CheckLastNantionIDText() Then
                    Exit Sub
                End If
            End If
            Picture.Image = Nothing
            Dim mPath As String = Application.StartupPath & "\Prisarix Smart Card Reader.exe"
            Dim myProcess As Process = Process.Start(mPath)
            ' Disposing the Process object releases only the local handle; the started program
            ' keeps running. Process.Start returns Nothing when no new process is started.
            If myProcess IsNot Nothing Then myProcess.Dispose()
            ' mySmartcardTime is the delay in milliseconds before id.txt is read.
            TimerSmartcard.Interval = mySmartcardTime
            TimerSmartcard.Enabled = True
        Catch myException As Exception
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first comma-separated field of the first line of id.txt, trimmed. It returns an
    ''' empty string when that field is "Error". For example, "123 , X, ..." gives "123".
    ''' </summary>
    Private Function CheckLastNantionIDText() As String
        CheckLastNantionIDText = ""
        Dim mIdTxt As String = Application.StartupPath & "\id.txt"
        Using sr As StreamReader = File.OpenText(mIdTxt)
            Dim str1 As String
            str1 = sr.ReadLine()
            Dim mStr() As String = Split(str1, ",", -1)
            Dim mCheck As String = Trim(mStr(0))
            If mCheck <> "Error" Then
                CheckLastNantionIDText = mCheck
            End If
            sr.Close()
        End Using
        CheckLastNantionIDText = Trim(CheckLastNantionIDText)
    End Function

    ''' <summary>
    ''' The timer is disabled first, so each button press reads id.txt once. If the file is missing,
    ''' File.OpenText throws and the Catch below shows the message.
    ''' </summary>
    Private Sub TimerSmartcard_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSmartcard.Tick
        '== Timer.Tick
        TimerSmartcard.Enabled = False
        Try
            ReadTextNationID()
            '== Open Picture
            If Trim(TxtApidcard.Text).Length > 0 Then
                ' The photo is loaded only when the read produced an ID; an "Error" line leaves
                ' the ID field empty.
                OpenImageNationIDFile()
            End If
        Catch myException As Exception
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Maps fixed positions of the first id.txt line: 0 is the ID, 1 the title, 2 and 3 the name, 7
    ''' the birthday, 11 and 12 the address lines. For "A,B,C,D,..." the name becomes "C D". A line
    ''' with fewer than 13 fields raises an index error that reaches the tick handler's Catch.
    ''' </summary>
    Private Sub ReadTextNationID()
        Dim mIdTxt As String = Application.StartupPath & "\id.txt"
        Using sr As StreamReader = File.OpenText(mIdTxt)
            Dim str1 As String
            str1 = sr.ReadLine()
            Dim mStr() As String = Split(str1, ",", -1)
            Dim mCheck As String = Trim(mStr(0))
            If mCheck <> "Error" Then
                TxtApidcard.Text = Trim(mStr(0))
                TxtAptitle.Text = Trim(mStr(1))
                TxtApname.Text = Trim(mStr(2)) & " " & Trim(mStr(3))
                TxtApbirthday.Text = Trim(mStr(7))
                TxtApaddr1.Text = Trim(mStr(11))
                TxtApaddr2.Text = Trim(mStr(12))
                ' The record lookup runs while id.txt is still open in the Using block.
                FindApidcard(TxtApidcard.Text)
            Else
                ' An "Error" marker clears all six card fields, so the tick skips the photo.
                TxtApidcard.Text = ""
                TxtAptitle.Text = ""
                TxtApname.Text = ""
                TxtApbirthday.Text = ""
                TxtApaddr1.Text = ""
                TxtApaddr2.Text = ""
            End If
            sr.Close()
        End Using
    End Sub
    Private Sub OpenImageNationIDFile()
        ' The photo is expected in the startup folder as "Img" plus the ID plus ".jpg". For
        ' example, ID 123 gives Img123.jpg. A missing file leaves the path empty.
        mPathfile = Application.StartupPath & "\Img" & Trim(TxtApidcard.Text) & ".jpg"
        Dim mFilebyte As Byte()
        If File.Exists(mPathfile) Then
            mFilebyte = System.IO.File.ReadAllBytes(mPathfile)
            Dim mOldImage As Image = Picture.Image
            ' Loading from a byte copy through a MemoryStream leaves the jpg file unlocked, unlike
            ' Image.FromFile.
            Picture.Image = Image.FromStream(New MemoryStream(mFilebyte))
            If mOldImage IsNot Nothing Then mOldImage.Dispose()
            If Trim(mPathfile).Length > 0 Then
                ' mByte gets the raw jpg bytes of the same file whose path stays in mPathfile.
                mByte = System.IO.File.ReadAllBytes(mPathfile)
            End If
        Else
            mPathfile = ""
        End If
    End Sub
    ''' <summary>
    ''' Finds the Apcode row whose Apidcard equals SeekCode, without a transaction, and passes its
    ''' Apcode to ShowApcode. An empty SeekCode returns before any connection is made.
    ''' </summary>
    Private Sub FindApidcard(ByVal SeekCode As String)
        '== Show Data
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
        Dim mySqlstr As String = ""
        Try
            '== Show Apcode
            With myConn
                '====== Open DataBase
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlstr = "Select * From Apcode Where Apidcard=" & GetParamName("Apidcard")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue(GetParamName("Apidcard"), SeekCode)
                mySqldr = .ExecuteReader
                mySqldr.Read()
                Dim mApcode As String = ""
                ' If several rows share the ID, only the first row read is used; no rows leaves
                ' mApcode empty, so nothing is shown.
                If mySqldr.HasRows = True Then
                    mApcode = mySqldr.Item("Apcode")
                End If
                mySqldr.Close()
                myConn.Close()
                If Trim(mApcode).Length > 0 Then
                    ' ShowApcode is called only after the reader and connection are closed.
                    ShowApcode(mApcode)
                End If
            End With

        Catch myException As Exception
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

End Class
