Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the Programlog rows that SaveLogAccess, SaveLogSQLServer and SaveLogMySQL write (who,
''' which screen, which document, which action, when) for a range of dates, and clears them. The
''' range is on Days, the column Frm_login clears by.
''' </summary>
Public Class Frm_programlog

    '*Message*//
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' These defaults apply when no language file exists. SetLanguage replaces them with the MSG
    ''' lines tagged DEL, NFD and ERR.
    ''' </summary>
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"

    ''' <summary>
    ''' The range starts on the first of the current month and ends today. For example, on the 17th,
    ''' AddDays(1 - 17) steps back 16 days to the 1st.
    ''' </summary>
    Private Sub Frm_programlog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        Call CreateLanguageFileNoGrid(Me, TabControl)
        '
        Call SetLanguage()
        '
        TxtDays.Value = Now.Date.AddDays(1 - Now.Day)
        TxtEndday.Value = Now.Date
        Call ShowData()
        '
    End Sub

    ''' <summary>
    ''' A missing file keeps the designer captions and the default messages.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mLine As String
        Dim myStr() As String
        Dim mHead As String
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
                If mHead = "FRM" Then Call ShowLangForm(Me, myStr)
                If mHead = "TST" Or mHead = "TSP" Then Call ShowLangToolStrip(Me, myStr)
                '
                If mHead = "MSG" Then
                    ' MSG lines need a second field, because a bare "MSG" line throws when
                    ' myStr(1) is read.
                    If myStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(myStr(1), myStr)
                End If
                mLine = sr.ReadLine
                ' Trim turns Nothing into an empty string, so end of file stops the loop here. A
                ' blank line after the first also ends reading, and later lines are skipped.
                If Trim(mLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Opens myConn and prepares myCmd with the date range as two parameters: rows from the first
    ''' day up to the end of the last day. OleDb takes positional "?" markers, the others "@" names.
    ''' </summary>
    Private Sub OpenCommand(ByVal mSql As String)
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        '
        With myConn
            If .State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
        End With
        '
        If myDatabasetype = 0 Then
            ' OleDb binds "?" by position, and the parameters below are added as Days and then
            ' Endday. The SQL must therefore name @Days before @Endday, each once: "Days >= ? And
            ' Days < ?".
            mSql = Replace(Replace(mSql, "@Days", "?"), "@Endday", "?")
        End If
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = mSql
            .Connection = myConn
            .Parameters.Clear()
            .Parameters.AddWithValue("@Days", TxtDays.Value.Date)
            ' Adding one day and comparing with "<" keeps the whole last day. For the 1st to the
            ' 17th, rows match Days >= 1st and Days < 18th, including any time of day on the 17th.
            .Parameters.AddWithValue("@Endday", TxtEndday.Value.Date.AddDays(1))
        End With
    End Sub

    Private Sub ShowData()
        Dim mDataset As New DataSet
        '
        Cursor.Current = Cursors.WaitCursor
        Try
            Call OpenCommand("Select * From Programlog Where Days >= @Days And Days < @Endday Order By Days, Times")
            '
            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDbDataAdapter
                Case Is = 1
                    myAdapter = New SqlDataAdapter
                Case Is = 2
                    myAdapter = New MySqlDataAdapter
            End Select
            ' The adapter reuses the command that OpenCommand prepared, along with its two date
            ' parameters.
            myAdapter.SelectCommand = myCmd
            myAdapter.Fill(mDataset, "Programlog")
            ' Fill has already copied the rows into the DataSet, so the grid binds after the
            ' connection is closed.
            myConn.Close()
            '
            GridLog.DataSource = mDataset.Tables("Programlog")
            For Each mColumn As DataGridViewColumn In GridLog.Columns
                ' Only the date part is shown, so times stored in Days do not appear in that
                ' column.
                If mColumn.ValueType Is GetType(Date) Then mColumn.DefaultCellStyle.Format = "dd/MM/yyyy"
            Next
            GridLog.AutoResizeColumns()
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub DeleteData()
        ' This check looks at the rows from the last ShowData, while the DELETE uses the pickers'
        ' current values.
        If GridLog.Rows.Count = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        '
        Try
            Call OpenCommand("Delete From Programlog Where Days >= @Days And Days < @Endday")
            myCmd.ExecuteNonQuery()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            ' On failure the grid is not refreshed and still shows the earlier rows.
            Exit Sub
        End Try
        ' Reloading with the same range normally leaves the grid empty after a successful delete.
        Call ShowData()
    End Sub

    Private Sub ToolStripShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripShow.Click
        Call ShowData()
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F3 deletes the listed range, F5 reloads it, F9 closes the form and Ctrl+L opens
    ''' Frm_language.
    ''' </summary>
    Private Sub Frm_programlog_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F5 Then
            Call ShowData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' Set before the dialog opens, so it holds this form's Name while Frm_language
                ' runs.
                myFormParameterStrA = Me.Name
                Dim myFrm As New Frm_language
                myFrm.Location = New Point(myScreenX, myScreenY)
                myFrm.ShowDialog()
            End If
        End If
    End Sub

End Class
