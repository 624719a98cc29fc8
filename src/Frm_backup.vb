' Backs up and restores the application's database from a form, showing either an MS Access tab or
' an SQL Server tab depending on myDatabasetype at load. On the SQL Server path, Load builds a
' connection string to the master database, using Windows login for the "SQL" setting and
' otherwise the server and credentials read from DatabaseOption.txt. It then lists the server's
' machine name; choosing that name fills the database list, and the backup and restore buttons run
' T-SQL through the shared myConn. On the Access path, backup is a plain file copy, and restore
' copies a chosen .mdb beside the live file under a dated "-R" name instead of overwriting it. The
' connection, command and reader fields are reassigned by each SQL method in turn.
Imports TorriRio.myModule
Imports System.Data.SqlClient
Imports System.Data

Public Class Frm_backup

    ''' <summary>
    ''' Reassigned by each SQL method, never kept open: every method that opens BackupConSQLServer
    ''' closes it in a Finally.
    ''' </summary>
    Dim BackupConSQLServer As SqlConnection
    Dim BackupCmdSQLServer As SqlCommand
    Dim BackupDrSQLServer As SqlDataReader

    ''' <summary>
    ''' Prefix for error boxes; the exception message is appended after it.
    ''' </summary>
    Dim mErrorMsg As String = "Can not connect database ! "
    ''' <summary>
    ''' Confirmation text shown before a restore; answering No cancels the restore before any file
    ''' is chosen.
    ''' </summary>
    Dim mWarningMsg As String = "การ Restore ส่งผลต่อฐานข้อมูลเก่าที่มีอยู่ ต้องการ Restore ข้อมูลนี้หรือไม่ "

    ''' <summary>
    ''' The server and credential fields are filled by ReadDataOption; mStrConn is built by
    ''' ConnectSQLServer and reused by SQLServerConnection.
    ''' </summary>
    Dim mServerName As String = ""
    Dim mDBName As String = ""
    Dim mUsername As String = ""
    Dim mPassword As String = ""
    Dim mStrConn As String = ""

    Private Sub Frm_backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ProgressBarSQLServer.Value = 0
        ' Paired with the loop near the end of ProcessData, which steps Value from 0 up to this
        ' maximum.
        ProgressBarSQLServer.Maximum = 201

        If myDatabasetype = 0 Then
            LabelDbtype.Text = "MS Access"
            TabControl.TabPages.Remove(TabPage2)
            Dim mStrLen As Integer = Trim(myStrConn).Length
            ' The Access file path is the text of myStrConn from character 47 onward; the restore
            ' handler relies on it ending in a four-character extension.
            LbSrcFile.Text = Mid(myStrConn, 47, mStrLen)
            LabelRestore.Visible = False
            LbRestoreFile.Text = ""
        End If

        If myDatabasetype = 1 Then
            LabelDbtype.Text = "MS SQL Server"
            TabControl.TabPages.Remove(TabPage1)

            ' "SQL" means the local server with integrated security; any other value needs the
            ' server name and login from the options file first.
            If mySQLServerVersion = "SQL" Then
                ConnectSQLServer("(local)")
            Else
                ReadDataOption()
                ConnectSQLServer(mServerName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads DatabaseOption.txt beside the executable, taking the server, database, user and
    ''' password from its third to sixth lines.
    ''' </summary>
    Private Sub ReadDataOption()
        Dim sFile As String
        sFile = Application.StartupPath & "\" & "DatabaseOption.txt"

        ' Reset first, so a missing or short file leaves empty values rather than ones from an
        ' earlier call.
        mServerName = ""
        mDBName = ""
        mUsername = ""
        mPassword = ""

        If Not System.IO.File.Exists(sFile) Then
            Exit Sub
        End If
        Dim iCount As Integer
        Dim sRecord As String

        Using ioFile As System.IO.StreamReader = System.IO.File.OpenText(sFile)
            iCount = 0
            sRecord = ioFile.ReadLine
            Do While Not sRecord Is Nothing
                If iCount = 2 Then mServerName = sRecord
                If iCount = 3 Then mDBName = sRecord
                If iCount = 4 Then mUsername = sRecord
                If iCount = 5 Then mPassword = sRecord

                sRecord = ioFile.ReadLine
                iCount += 1
            Loop
            ioFile.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Builds mStrConn for the master database on the given server and adds the server's machine
    ''' name to ComboServer; items are appended without clearing the list.
    ''' </summary>
    Public Sub ConnectSQLServer(ByVal str As String)

        Try
            If mySQLServerVersion = "SQL" Then
                mStrConn = "Data Source=" & str & ";Database=Master;integrated security=SSPI;"
            Else
                ' For a server that is not "SQL", SQL Server authentication is used with the
                ' username and password from ReadDataOption.
                mStrConn = "Data Source=" & str & ";Initial Catalog=Master;"
                mStrConn = mStrConn & "Persist Security Info=True;User ID=" & mUsername & ";Password=" & mPassword
            End If

            BackupConSQLServer = New SqlConnection(mStrConn)
            BackupConSQLServer.Open()

            BackupCmdSQLServer = New SqlCommand("Select SERVERPROPERTY('MachineName') as 'MachineName' ", BackupConSQLServer)
            BackupDrSQLServer = BackupCmdSQLServer.ExecuteReader()
            While BackupDrSQLServer.Read()
                ' SERVERPROPERTY returns one row, so one name is added per call.
                ComboServer.Items.Add(BackupDrSQLServer(0))
            End While
            BackupDrSQLServer.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Guarded because the exception may occur before the connection object exists.
            If BackupConSQLServer IsNot Nothing Then BackupConSQLServer.Close()
        End Try
    End Sub

    Private Sub ComboServer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboServer.SelectedIndexChanged
        SQLServerConnection()
    End Sub

    ''' <summary>
    ''' Lists every database on the server in ComboDatabase. It uses mStrConn, not the text picked
    ''' in ComboServer, so the list always comes from the server ConnectSQLServer reached.
    ''' </summary>
    Public Sub SQLServerConnection()

        ' Open sits before the Try, so a failed open propagates to the caller instead of reaching
        ' the Finally.
        BackupConSQLServer = New SqlConnection(mStrConn)
        BackupConSQLServer.Open()
        Try

        ComboDatabase.Items.Clear()
        BackupCmdSQLServer = New SqlCommand("select * from sysdatabases order by name", BackupConSQLServer)
        BackupDrSQLServer = BackupCmdSQLServer.ExecuteReader()
        While BackupDrSQLServer.Read()
            ' Column 0 of sysdatabases is the database name.
            ComboDatabase.Items.Add(BackupDrSQLServer(0))
        End While
        BackupDrSQLServer.Close()
        Finally
            BackupConSQLServer.Close()
        End Try
    End Sub

    Private Sub BtnSQLServerBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSQLServerBackup.Click
        ProcessData("Backup")
    End Sub

    Private Sub BtnSQLServerRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSQLServerRestore.Click
        ProcessData("Restore")
    End Sub

    ''' <summary>
    ''' Runs a full backup or restore of the database chosen in ComboDatabase; str must be "Backup"
    ''' or "Restore". The SqlCommand objects take myConn, so this path needs the SqlConnection
    ''' created for myDatabasetype 1.
    ''' </summary>
    Public Sub ProcessData(ByVal str As String)
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mySQL As String = ""
        GroupBox1.Visible = True
        ProgressBarSQLServer.Visible = True

        Dim myDr As SqlDataReader
        Dim myOleDr As OleDb.OleDbDataReader
        Dim myMysqlDr As MySql.Data.MySqlClient.MySqlDataReader

        Try
            ' myConn uses myStrConn from the shared module, not the master connection string built
            ' in this form.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim dd, mm, yy As String
            yy = Now.Year
            mm = "" : dd = ""
            ' Pads the month and day to two digits, so month 3 gives "03" and day 12 stays "12".
            If Trim(Now.Month).Length = 1 Then mm = "0" & Now.Month Else mm = Now.Month
            If Trim(Now.Day).Length = 1 Then dd = "0" & Now.Day Else dd = Now.Day

            Dim mFileName As String = ""
            ' Checked after the connection opens; the early Exit Sub still runs the Finally, which
            ' closes myConn.
            If ComboServer.Text = "" Or ComboDatabase.Text = "" Then
                MessageBox.Show("Please check Server Name & Database Name ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim sSQL As String = ""

            If str = "Backup" Then
                ' Suggested backup name is the database name followed by yyyymmdd.
                SaveFileDialog.FileName = ComboDatabase.Text & yy & mm & dd
                SaveFileDialog.Filter = "Backup files (*.bak)|*.bak"
                SaveFileDialog.FilterIndex = 1
                If SaveFileDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
                mFileName = SaveFileDialog.FileName
                If Trim(mFileName).Length = 0 Then Exit Sub

                ' Any "]" in the database name is doubled so the name cannot close the bracketed
                ' identifier early.
                sSQL = "USE [" & ComboDatabase.Text.Replace("]", "]]") & "]; "
                sSQL = sSQL & " BACKUP DATABASE [" & ComboDatabase.Text.Replace("]", "]]") & "] "
                ' The file path and backup name go in as parameters, not concatenated text.
                sSQL = sSQL & " TO DISK = @BackupFile "
                ' FORMAT starts a new media set, so an existing backup in the chosen file is
                ' overwritten rather than appended to.
                sSQL = sSQL & " WITH FORMAT, "
                sSQL = sSQL & " MEDIANAME = 'SQLServerBackups', "
                sSQL = sSQL & " NAME = @BackupName; "

                Cursor.Current = Cursors.WaitCursor
                BackupCmdSQLServer = New SqlCommand(sSQL, myConn)
                BackupCmdSQLServer.Parameters.AddWithValue("@BackupFile", mFileName)
                BackupCmdSQLServer.Parameters.AddWithValue("@BackupName", "Full Backup of [" & ComboDatabase.Text & "]")
                ' A timeout of 0 lets a long backup or restore run without the command timing out.
                BackupCmdSQLServer.CommandTimeout = 0
                BackupCmdSQLServer.ExecuteNonQuery()

                Cursor.Current = Cursors.Default
            ElseIf str = "Restore" Then
                If MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Exit Sub
                OpenFileDialog.FileName = ""
                OpenFileDialog.Filter = "Backup files (*.bak)|*.bak"
                OpenFileDialog.FilterIndex = 1
                ' The dialog result is not checked; cancelling leaves FileName empty, and the
                ' length test below exits.
                OpenFileDialog.ShowDialog()
                mFileName = OpenFileDialog.FileName
                If Trim(mFileName).Length = 0 Then Exit Sub

                Cursor.Current = Cursors.WaitCursor
                ' Single-user mode with immediate rollback disconnects other sessions, since
                ' RESTORE needs exclusive use of the database.
                sSQL = String.Format("ALTER DATABASE [" & ComboDatabase.Text.Replace("]", "]]") & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE ")
                BackupCmdSQLServer = New SqlCommand(sSQL, myConn)
                BackupCmdSQLServer.CommandTimeout = 0
                BackupCmdSQLServer.ExecuteNonQuery()

                Try
                ' Switching to master first keeps this connection from using the database being
                ' replaced; REPLACE lets the backup overwrite it.
                sSQL = "USE MASTER RESTORE DATABASE [" & ComboDatabase.Text.Replace("]", "]]") & "] FROM DISK=@RestoreFile WITH REPLACE "
                BackupCmdSQLServer = New SqlCommand(sSQL, myConn)
                BackupCmdSQLServer.Parameters.AddWithValue("@RestoreFile", OpenFileDialog.FileName)
                BackupCmdSQLServer.CommandTimeout = 0
                BackupCmdSQLServer.ExecuteNonQuery()

                Finally
                ' Runs in the Finally so the database is returned to multi-user mode even when the
                ' restore fails.
                sSQL = String.Format("ALTER DATABASE [" & ComboDatabase.Text.Replace("]", "]]") & "] SET MULTI_USER ")
                BackupCmdSQLServer = New SqlCommand(sSQL, myConn)
                BackupCmdSQLServer.CommandTimeout = 0
                BackupCmdSQLServer.ExecuteNonQuery()
                End Try
                Cursor.Current = Cursors.Default
            End If

            ' Starting from 0, this runs 201 times and leaves Value at Maximum 201; on a later run
            ' Value is already 201, so the loop body is skipped.
            For i As Integer = ProgressBarSQLServer.Value To 200
                ProgressBarSQLServer.Value = ProgressBarSQLServer.Value + 1
            Next
            MessageBox.Show("Process Complete Successfully ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSQLServerExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSQLServerExit.Click
        Me.Close()
    End Sub

    Private Sub BtnAccessExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccessExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Backs up the Access database by copying the file named in LbSrcFile to a path the user
    ''' picks.
    ''' </summary>
    Private Sub BtnAccessBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccessBackup.Click
        Try

            If LbSrcFile.Text.Length = 0 Then
                MessageBox.Show("Not found database file !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            LabelRestore.Visible = False
            LbRestoreFile.Text = ""

            Dim dd, mm, yy As String
            yy = Now.Year
            mm = "" : dd = ""
            If Trim(Now.Month).Length = 1 Then mm = "0" & Now.Month Else mm = Now.Month
            If Trim(Now.Day).Length = 1 Then dd = "0" & Now.Day Else dd = Now.Day
            Dim mSrcFile As String = LbSrcFile.Text
            Dim mDstFile As String = ""

            ' Suggested name is "Backup" followed by yyyymmdd.
            SaveFileDialog.FileName = "Backup" & yy & mm & dd
            SaveFileDialog.Filter = "Database files (*.mdb)|*.mdb"
            SaveFileDialog.FilterIndex = 1
            If SaveFileDialog.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
            mDstFile = SaveFileDialog.FileName
            If Trim(mDstFile).Length = 0 Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            My.Computer.FileSystem.CopyFile(mSrcFile, mDstFile)
            Cursor.Current = Cursors.Default
            MessageBox.Show("Process Complete Successfully ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Restores an Access backup by copying the chosen .mdb into the live database's folder and
    ''' renaming it to &lt;liveName&gt;-R&lt;yyyymmdd&gt;.mdb; the live file itself is left
    ''' untouched.
    ''' </summary>
    Private Sub BtnAccessRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccessRestore.Click
        Try
            ' Length is converted to text here, so this exits only when LbSrcFile is empty.
            If Trim(LbSrcFile.Text.Length) = 0 Then Exit Sub

            Dim dd, mm, yy As String
            yy = Now.Year
            mm = "" : dd = ""
            If Trim(Now.Month).Length = 1 Then mm = "0" & Now.Month Else mm = Now.Month
            If Trim(Now.Day).Length = 1 Then dd = "0" & Now.Day Else dd = Now.Day

            OpenFileDialog.FileName = ""
            OpenFileDialog.Filter = "Database files (*.mdb)|*.mdb"
            OpenFileDialog.FilterIndex = 1
            OpenFileDialog.ShowDialog()
            Dim mRestoreFile As String = ""
            mRestoreFile = OpenFileDialog.FileName
            If Trim(mRestoreFile).Length = 0 Then Exit Sub

            Dim mFileLen As Integer = 0
            Dim mNowLen As Integer = 0
            Dim mSlash As Integer = 0
            Dim mRestoreName As String = ""

            mFileLen = Trim(mRestoreFile).Length
            For i As Integer = 1 To mFileLen
                If Mid(mRestoreFile, i, 1) = "\" Then
                    mNowLen = mNowLen + 1
                End If
            Next
            ' mSlash is one less than the number of backslashes, so the second pass keeps updating
            ' until just before the last backslash.
            mSlash = mNowLen - 1
            mNowLen = 0
            For i As Integer = 1 To mFileLen
                If Mid(mRestoreFile, i, 1) = "\" Then
                    mNowLen = mNowLen + 1
                End If
                ' For "D:\bk\old.mdb" the slashes sit at 3 and 6 and mSlash is 1; the final match
                ' is at i = 5, and Mid from 7 gives "old.mdb", the part after the last backslash.
                If mNowLen = mSlash Then
                    mRestoreName = Mid(mRestoreFile, i + 2, mFileLen)
                End If
            Next

            Dim mSrcFile As String = LbSrcFile.Text
            mFileLen = Trim(mSrcFile).Length
            mNowLen = 0
            mSlash = 0
            Dim mFileName, mPathName As String
            mFileName = "" : mPathName = ""

            For i As Integer = 1 To mFileLen
                If Mid(mSrcFile, i, 1) = "\" Then
                    mNowLen = mNowLen + 1
                End If
            Next
            mSlash = mNowLen - 1
            mNowLen = 0
            For i As Integer = 1 To mFileLen
                If Mid(mSrcFile, i, 1) = "\" Then
                    mNowLen = mNowLen + 1
                End If
                If mNowLen = mSlash Then
                    mFileName = Mid(mSrcFile, i + 2, mFileLen)
                    ' The same scan on the live path gives its folder with the trailing backslash,
                    ' for example "C:\app\" from "C:\app\db.mdb".
                    mPathName = Mid(mSrcFile, 1, i + 1)
                End If
            Next
            mFileLen = Trim(mFileName).Length
            ' Drops the last four characters, ".mdb", leaving the bare live name, such as "db".
            mFileName = Mid(mFileName, 1, mFileLen - 4)

            ' Target for the copy: the live folder plus the backup's own file name, such as
            ' "C:\app\old.mdb".
            mSrcFile = mPathName & mRestoreName
            mFileLen = Trim(mRestoreName).Length
            mRestoreName = Mid(mRestoreName, 1, mFileLen - 4)

            Cursor.Current = Cursors.WaitCursor
            My.Computer.FileSystem.CopyFile(mRestoreFile, mSrcFile)
            ' RenameFile takes only the new file name, so the result stays in the live folder, as
            ' "db-R" plus yyyymmdd plus ".mdb".
            My.Computer.FileSystem.RenameFile(mSrcFile, mFileName & "-R" & yy & mm & dd & ".mdb")
            Cursor.Current = Cursors.Default
            LabelRestore.Visible = True
            LbRestoreFile.Text = mPathName & mFileName & "-R" & yy & mm & dd & ".mdb"

            MessageBox.Show("Process Complete Successfully ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Class
