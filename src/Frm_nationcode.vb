' Edits the Nationcode table as one list of codes in a grid, with toolbar buttons and function
' keys to save, empty the table, print or design a report. On load the form writes its language
' file, applies translated captions and messages, reads the current user's rights for this form
' from the Permission table, and fills the grid. Each database step creates a fresh connection for
' the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server client, 2 MySQL) in the shared
' myConn, myCmd, myAdapter, myTr and mySqldr, opens it with myStrConn and closes it before
' returning. Saving replaces the whole table with the grid's non-blank rows in one transaction and
' then reloads the grid.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Public Class Frm_nationcode

    ''' <summary>
    ''' Rights flags start as "Y", so if CleckPermission finds no Permission row every command stays
    ''' available. Only an exact "N", after upper-casing, blocks a command.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    '
    Dim mFormtext As String = ""
    '
    Dim mChkLoop As Boolean = False

    '*Message*//
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' Default prompts for the message boxes. SetLanguage replaces any prompt that has a MSG line
    ''' in the language file, and mErrorMsg is put in front of every exception text shown.
    ''' </summary>
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' The order matters. Language text is applied before the title is saved in mFormtext, so
    ''' SetMode later builds titles from the translated caption, and rights are read before the grid
    ''' is filled.
    ''' </summary>
    Private Sub Frm_nationcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        '
        Call SetLanguage()
        '
        mFormtext = Me.Text
        '
        Call CleckPermission()
        '
        Call ClearText()
        '
    End Sub
    ''' <summary>
    ''' Reads this form's .ns file from the Language folder under the startup path, one
    ''' comma-separated entry per line, and passes each entry to the helper that matches its first
    ''' field. If the file is missing, the designer text and the default messages stay as they are.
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
            '
            mLine = sr.ReadLine
            Do Until mLine Is Nothing
                myStr = Split(mLine, ",")
                ' The first field is the entry kind. An entry whose kind matches none of the
                ' checks below is skipped.
                mHead = Trim(myStr(0))
                '
                If mHead = "LAB" Or mHead = "BTN" Or mHead = "CHB" Or mHead = "TOT" Or mHead = "GRB" Or mHead = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, myStr)
                End If
                '
                If mHead = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, myStr)
                End If
                '
                If mHead = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, myStr)
                End If
                '
                If mHead = "FRM" Then
                    Call ShowLangForm(Me, myStr)
                End If
                '
                If mHead = "TST" Or mHead = "TSP" Then
                    Call ShowLangToolStrip(Me, myStr)
                End If
                If mHead = "GRD" Then
                    Call ShowLangGrid(Me, GridView, myStr)
                End If
                '
                If mHead = "MSG" Then
                    ' For MSG entries the second field picks which prompt to replace. For example,
                    ' a line starting "MSG,ADD" sets mAddMsg from ShowLangMSG.
                    If myStr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    If myStr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    If myStr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    If myStr(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    If myStr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    If myStr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    If myStr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                End If
                mLine = sr.ReadLine
                ' A blank line ends the read, so entries placed after one are never applied.
                If Trim(mLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            '
            'เรียกใช้เมื่อสิ้นสุดการทำงาน
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Looks up the Permission row for myUserCode and this form's Name, copies its six flags and
    ''' greys out the toolbar buttons whose flag is "N". The same flags are checked again inside
    ''' SaveData, DeleteData and PrintData, which also covers the function keys.
    ''' </summary>
    Private Sub CleckPermission()
        '
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        '
        Dim mStr As String = ""
        Dim mFrmname As String

        mFrmname = Me.Name
        '
        Try
            With myConn
                'ถ้า Database เปิดอยู่
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ''
            If myDatabasetype = 0 Then
                ' OleDb binds ? markers by position, so the parameters below must be added
                ' Usercode first and then Formname. The named markers are used for the other two
                ' providers.
                mStr = "Select * From Permission Where Usercode=? "
                mStr &= "And Formname=?"
            Else
                mStr = "Select * From Permission Where Usercode=@Usercode "
                mStr &= "And Formname=@Formname"
            End If
            '
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                ' Appending "" turns a Nothing user code into an empty string, so the parameter
                ' always has a value.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", mFrmname)
                mySqldr = .ExecuteReader
            End With
            ''
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' The Save button is disabled only when both add and edit are "N". SaveData itself
                ' requires both mCanadd and mCanedit.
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
                End If
            End If
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
        '
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back, by sending Tab or Shift+Tab. The
    ''' function keys mirror the toolbar (F2 save, F3 delete, F4 clear, F5 print, F6 design, F9
    ''' close, F12 switch title mode) and go through the same permission checks.
    ''' </summary>
    Private Sub Frm_nationcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            '
            If e.KeyCode = Keys.F2 Then
                Call SaveData()
            End If
            If e.KeyCode = Keys.F3 Then
                Call DeleteData()
            End If
            If e.KeyCode = Keys.F4 Then
                Call ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                Call PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                Call PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                Me.Text = SwitchMode(Me.Text)
            End If
            ' Ctrl+L opens the language editor for this form at myScreenX/myScreenY and passes the
            ' form name through myFormParameterStrA. It does not open when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim myFrm As New Frm_language
                    myFrm.Location = New Point(myScreenX, myScreenY)
                    myFrm.ShowDialog()
                End If
            End If
        End If
        '
    End Sub
    ''' <summary>
    ''' Marks the Enter character as handled, so the focused control does not process it further
    ''' after KeyDown has already turned Enter into a Tab.
    ''' </summary>
    Private Sub Frm_nationcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If

    End Sub
#Region "ToolBar"
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' Puts the title back into Add mode from the saved base caption and reloads the grid from the
    ''' database, which discards any unsaved grid edits.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        Call SetTemp()
    End Sub
    ''' <summary>
    ''' Loads every Nationcode row into a DataSet and binds it as the grid's data source. An empty
    ''' table gets 24 blank rows so the user has lines to type into.
    ''' </summary>
    Private Sub SetTemp()
        '
        Dim myDta As DataSet
        Dim mStr As String
        Dim I As Integer
        '
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        '
        mStr = ""
        mStr = "Select * From Nationcode "

        '
        Try
            With myConn
                'ถ้า Database เปิดอยู่
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '
            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case Is = 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            '
            myDta = New DataSet
            '
            myAdapter.Fill(myDta, "Nationcode")
            GridControl.DataSource = myDta.Tables("Nationcode")
            If myDta.Tables("Nationcode").Rows.Count = 0 Then
                ' Each new row's Nationcode is set to "" rather than left unset, because "" is the
                ' value the blank-row checks in AddData and DeleteData compare against.
                For I = 1 To 24
                    GridView.AddNewRow()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Nationcode"), "")
                Next
                GridView.MoveFirst()
            Else
                GridView.MoveFirst()
            End If
            '
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
        '
    End Sub

#End Region

#Region "Save_Database"
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    ''' <summary>
    ''' Saving always goes through AddData, which rewrites the list, so both mCanadd and mCanedit gate it.
    ''' </summary>
    Private Sub SaveData()
        ' For example, with mCanadd "Y" and mCanedit "N" the Save button stays enabled, but this
        ' check still stops the save.
        If mCanadd = "N" Or mCanedit = "N" Then
            Exit Sub
        Else
            Call AddData()
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Writes the grid back as the full contents of Nationcode. Inside one ReadCommitted
    ''' transaction it deletes every row, inserts one row per non-blank grid line and commits.
    ''' Finally then reloads the grid so it shows what the table holds.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If
        Dim mCnt As Integer
        Dim mStr As String
        Dim I As Integer
        '
        mCnt = 0
        GridView.MoveFirst()
        ' Walks the rows from the top, counting blanks until the first filled row, which resets
        ' the count and stops the walk. With rows "", "", "X" the count reaches 2, drops to 0 at
        ' "X" and the save goes ahead. With "", "", "" it ends at 3 and the warning shows, so the
        ' warning fires only when every row is blank.
        For I = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Nationcode") = "" Then
                mCnt += 1
            Else
                mCnt = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If mCnt > 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' With no rows the loop above never runs and mCnt stays 0, so only this separate check
        ' catches an empty grid.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        '
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        '
        mStr = ""
        Try
            With myConn
                'ถ้า Database เปิดอยู่
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The delete and all the inserts share this transaction. If any insert fails, for
            ' example one the database rejects, the rollback also undoes the delete and the old
            ' list stays.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mStr = "Delete From Nationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySqldr.Close()
            '
            GridView.MoveFirst()
            '
            For I = 0 To GridView.RowCount - 1
                ' Rows whose code is blank or only spaces are skipped. The value inserted is the
                ' untrimmed cell value, so any surrounding spaces are kept.
                If Trim(GridView.GetFocusedRowCellValue("Nationcode")).Length > 0 Then
                    mStr = "Insert Into Nationcode(Nationcode)"
                    If myDatabasetype = 0 Then
                        mStr &= " Values (?) "
                    Else
                        mStr &= " Values (@Nationcode) "
                    End If
                    '
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Nationcode", GridView.GetFocusedRowCellValue("Nationcode"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            myTr.Commit()
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Rollback has its own empty Try, so an error raised while rolling back does not
                ' escape after the message has been shown.
                myTr.Rollback()
            Catch

            End Try
        Finally
            myConn.Close()
            ' Runs after success and failure alike. After a failed save this drops the user's grid
            ' edits and shows the table as it is stored.
            Me.Text = SetMode(mFormtext, "Add")
            Call SetTemp()
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Delete_Database"
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    ''' <summary>
    ''' Empties the whole Nationcode table, not just the focused row, after the same blank-grid
    ''' check and a confirmation. It first reads the table inside the transaction and stops with the
    ''' not-found message if there is nothing to delete. Otherwise it deletes, commits and calls
    ''' ClearText, which refills the grid with 24 blank rows.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then
            Exit Sub
        End If
        Dim mCnt As Integer
        Dim mStr As String
        Dim I As Integer
        '
        mCnt = 0
        GridView.MoveFirst()
        For I = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Nationcode") = "" Then
                mCnt += 1
            Else
                mCnt = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If mCnt > 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        '
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        '
        mStr = ""
        Try
            With myConn
                'ถ้า Database เปิดอยู่
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            'Check รหัสหลัก ลงตารางหลัก
            mStr = "Select * From  Nationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            '
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                ' This early exit leaves the transaction uncommitted and closes the connection.
                ' Nothing has been changed yet.
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            '
            mStr = "Delete From Nationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            Call ClearText()
            '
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
#End Region

#Region "Exit_Database"
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region

#Region "PrintData"
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report and any other value opens the designer, and each mode is gated by
    ''' its own flag. The data is read fresh with Order By Nationcode, so the report lists the codes
    ''' sorted rather than in grid order.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        '
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        Dim myDta As DataSet
        '
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        '
        Dim myRepo As New StiReport
        Dim myRptname As String
        Dim mStr As String
        '
        myRptname = myReportPath & "\" & "Rep_nationcode.mrt"
        '
        mStr = ""
        '
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                'ถ้า Database เปิดอยู่
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '
            mStr = "Select * From Nationcode Order By Nationcode"
            '
            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case Is = 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            '
            myDta = New DataSet
            '
            myAdapter.Fill(myDta, "Nationcode")
            ' An empty table blocks only the preview; the designer still opens, so the layout can
            ' be edited with no data.
            If mChkprintdata = "P" Then
                If myDta.Tables("Nationcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The report file Rep_nationcode.mrt under myReportPath is loaded and compiled before
            ' the Companyname and Printname variables are set and the DataSet is registered.
            myRepo.ScriptLanguage = StiReportLanguageType.VB
            myRepo.Load(myRptname)
            myRepo.Compile()
            myRepo("Companyname") = myCompanyName
            myRepo("Printname") = myUserName
            myRepo.RegData(myDta)
            If mChkprintdata = "P" Then
                myRepo.Show()
            Else
                myRepo.Design()
            End If
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            ' Restores the cursor on every path, including when the report file fails to load or
            ' compile.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "AddRow_Grid1"
    ''' <summary>
    ''' Adds a blank grid line with Nationcode set to "", so the blank-row checks treat it as empty.
    ''' Nothing reaches the database until Save.
    ''' </summary>
    Private Sub BtnAddItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        '
        'Add the new blank row.
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Nationcode"), "")

        'ADD Row
    End Sub
    ''' <summary>
    ''' Removes only the focused grid line. The table changes only when the list is saved, and the
    ''' removed code is then left out of the rewrite.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        '
        GridView.DeleteRow(GridView.FocusedRowHandle)
        '
        'Delete Row
    End Sub
#End Region

End Class
