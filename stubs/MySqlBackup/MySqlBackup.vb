''' <summary>
''' Stand-in for Backup\MySqlBackup.exe, the outside backup program that Frm_main's Backup button
''' (ToolsBtnBackup_Click) starts on the MySQL path (database type 2); it does not ship. It reads
''' DatabaseOption.txt in the folder above its own (the lines as TimerLogin_Tick reads them: type,
''' database file, server, database, user, password, ...), dumps that database with mysqldump into
''' a dated .sql file in its own folder and shows the file it wrote, or the error. Backup only.
''' </summary>
Module MySqlBackup
    Sub Main()
        Try
            Dim mLines() As String = File.ReadAllLines(Path.Combine(Application.StartupPath, "..", "DatabaseOption.txt"))
            Dim mFile As String = Path.Combine(Application.StartupPath, mLines(3) & "-" & Now.ToString("yyyyMMdd-HHmmss", Globalization.CultureInfo.InvariantCulture) & ".sql")
            Dim mStart As New ProcessStartInfo("mysqldump", "--host=" & mLines(2) & " --user=" & mLines(4) & " --result-file=""" & mFile & """ " & mLines(3)) With {.UseShellExecute = False, .RedirectStandardError = True}
            ' The password goes by the environment, not on the command line.
            mStart.EnvironmentVariables("MYSQL_PWD") = mLines(5)
            Using mDump As Process = Process.Start(mStart)
                Dim mError As String = mDump.StandardError.ReadToEnd()
                mDump.WaitForExit()
                If mDump.ExitCode <> 0 Then Throw New Exception(mError)
            End Using
            MessageBox.Show(mFile, "MySqlBackup")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "MySqlBackup", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Module
