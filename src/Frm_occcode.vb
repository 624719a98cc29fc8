' Maintains the Occcode table as a one-column grid list, with toolbar and function-key commands
' for save, delete, print and report design. On load the form applies language texts, reads this
' user's rights for this form from the Permission table, and closes if opening is denied;
' otherwise it fills the grid. Saving replaces the whole table in one transaction: it deletes
' every row, inserts each non-blank grid value, then reloads. Every operation rebuilds the shared
' connection and command objects for database type 0 (OleDb), 1 (SqlClient) or 2 (MySQL) before
' use.
Imports Stimulsoft.Report
Imports System.IO
Imports DevExpress.XtraEditors


Public Class Frm_occcode
    ''' <summary>
    ''' Permission flags hold "Y" or "N" and default to "Y", so if no Permission row matches, every
    ''' action stays allowed; CleckPermission overwrites them.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Base caption captured at load; SetMode adds the current mode to it each time the caption is
    ''' reset.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts; SetLanguage replaces them from MSG lines, and mErrorMsg is always
    ''' shown as a prefix to an exception's message.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"


    ''' <summary>
    ''' SetLanguage runs before the caption is captured, so any caption it applies becomes the base
    ''' text; permissions are read before ClearText so a form that is about to close never loads the
    ''' grid.
    ''' </summary>
    Private Sub Frm_occcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()

        mFormtext = Me.Text
        CleckPermission()
        ' Exit Sub after Close keeps ClearText from querying the table for a form that is closing.
        If mCanopen = "N" Then Me.Close() : Exit Sub
        ClearText()

    End Sub
    Private Sub SetLanguage()
        ' The file is the form name plus ".ns" in the Language folder under the startup path; if
        ' it is missing, the built-in texts stay.
        Dim mMsgFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If Not System.IO.File.Exists(mMsgFile) Then
            Exit Sub
        End If
        Dim mFile As StreamReader = System.IO.File.OpenText(mMsgFile)
        Dim mRecord As String
        Dim mTag As String
        Dim mArray() As String
        Try
            mRecord = mFile.ReadLine()

            Do While Not mRecord Is Nothing
                ' Each line is comma-separated and its first field is a tag choosing the helper
                ' that gets the whole array; for example, a line whose first two fields are MSG
                ' and DEL replaces mDeleteMsg.
                mArray = Split(mRecord, ",")
                mTag = Trim(mArray(0))

                If mTag = "LAB" Or mTag = "BTN" Or mTag = "CHB" Or mTag = "TOT" Or mTag = "GRB" Or _
                    mTag = "TAB" Then
                    Call ShowLangText(Me, Me.TabControl, Me.ToolTip, mArray)
                End If
                If mTag = "RBT" Then Call ShowLangRadio(Me, Me.TabControl, mArray)
                If mTag = "CMB" Then Call ShowLangCombo(Me, Me.TabControl, mArray)
                If mTag = "FRM" Then Call ShowLangForm(Me, mArray)

                If mTag = "TST" Or mTag = "TSP" Then Call ShowLangToolStrip(Me, mArray)

                If mTag = "GRD" Then Call ShowLangGrid(Me, Me.GridView, mArray)

                If mTag = "MSG" Then
                    If mArray(1) = "ADD" Then mAddMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "EDT" Then mEditMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "WAN" Then mWarningMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "DUP" Then mDupMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mArray(1), mArray)
                    If mArray(1) = "ERR" Then mErrorMsg = ShowLangMSG(mArray(1), mArray)
                End If

                mRecord = mFile.ReadLine()
                ' Reading stops at the first blank line as well as at end of file (Trim of Nothing
                ' gives an empty string), so lines after a blank line are never applied.
                If Trim(mRecord).Length = 0 Then
                    Exit Do
                End If
            Loop

            mFile.Close()
        Finally
            If Not mFile Is Nothing Then mFile.Dispose()
        End Try
    End Sub
    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
    Private Sub AddParam(ByVal mName As String, ByVal mValue As Object)
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
    End Sub
    ''' <summary>
    ''' Only the first matching Permission row is read. The Save button is disabled only when both
    ''' add and edit are "N", while SaveData itself also returns when either one is "N".
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSql As String = ""
        Dim mFormname As String = Me.Name
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Permission Where Usercode=" & ParamName("Usercode") & " "
            mSql = mSql & "And Formname=" & ParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                AddParam("Usercode", myUserCode)
                AddParam("Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query returned any row at all; Read only positions on
            ' that first row so the Item calls can read it.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then myConn.Close()
            End If
            myConn.Close()
        Catch ex As Exception
            ' On failure, any flag not yet assigned keeps its earlier value, which at load is "Y".
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab and Up sends Shift+Tab. F2 saves, F3
    ''' deletes, F4 clears, F5 previews, F6 designs, F9 closes and F12 switches the caption mode.
    ''' Ctrl+L opens the language editor, passing the form name in myFormParameterStrA, unless
    ''' myVersion is "SS".
    ''' </summary>
    Private Sub Frm_occcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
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
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mShow As New Frm_language
                mShow.Location = New Point(myScreenX, myScreenY)
                mShow.ShowDialog()
            End If
        End If
    End Sub
    Private Sub Frm_occcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled so the character is not processed further once KeyDown has
        ' turned it into a Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        Call SetTemp()
    End Sub
    ''' <summary>
    ''' Reloads the whole Occcode table into a new DataSet and binds it to the grid. If the table is
    ''' empty, 24 rows with Occcode "" are added so the user has rows to type into; with 3 stored
    ''' codes the grid shows just those 3 rows.
    ''' </summary>
    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mCriteria As String
        Dim mCntRec As Integer
        Dim mDs As DataSet


        mCriteria = ""
        mCriteria = "Select * From Occcode "

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mCriteria, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mCriteria, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mCriteria, myConn)
            End Select
            mDs = New DataSet
            myAdapter.Fill(mDs, "Occcode")

            GridControl.DataSource = mDs.Tables("Occcode")
            If mDs.Tables("Occcode").Rows.Count = 0 Then
                For mCntRec = 1 To 24
                    GridView.AddNewRow()
                    GridView.SetFocusedRowCellValue(GridView.Columns("Occcode"), "")
                Next
                GridView.MoveFirst()
            Else
                GridView.MoveFirst()
            End If

            ' The Finally block closes the connection again, which has no effect on an
            ' already-closed connection, so every path ends closed.
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Saving rewrites the list, so it needs both the add and the edit right.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" Or mCanedit = "N" Then Exit Sub
        Me.AddData()
    End Sub
    ''' <summary>
    ''' The loop walks the grid by focus from the first row and counts leading blank rows; at the
    ''' first non-blank row it resets the count to 0 and stops. Rows "", "", "A" give 2 then 0, so
    ''' saving goes ahead; rows "", "" give 2 and show the warning. An empty grid leaves the count
    ''' at 0 and is caught by the RowCount check.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        Dim mCntfree As Integer = 0
        Dim mCntChk As Integer
        GridView.MoveFirst()
        For mCntChk = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Occcode") = "" Then
                mCntfree = mCntfree + 1
            Else
                mCntfree = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If mCntfree > 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No returns before any connection or transaction is opened.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mCriteria As String = ""
        Dim mCntRec As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The delete and all inserts share this transaction and commit only after the last
            ' insert, so a failed insert rolls the table back to its previous rows, undoing the
            ' delete too.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mCriteria = "Delete From Occcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCriteria
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySqldr.Close()
            GridView.MoveFirst()
            For mCntRec = 0 To GridView.RowCount - 1
                ' Blank and whitespace-only rows are skipped; other values are inserted exactly as
                ' entered, untrimmed. Duplicate grid values are inserted as they stand, and any
                ' rejection by the table raises an error that rolls back the whole save.
                If Trim(GridView.GetFocusedRowCellValue("Occcode")).Length > 0 Then
                    mCriteria = "Insert Into Occcode(Occcode)"
                    mCriteria = mCriteria & " Values (" & ParamName("Occcode") & ") "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCriteria
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        ' The value comes from the focused row, which is why each pass ends with
                        ' MoveNext instead of indexing rows.
                        AddParam("Occcode", GridView.GetFocusedRowCellValue("Occcode"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                ' Rollback has its own Try so that a rollback failure, such as when the connection
                ' never opened, does not escape the error handler.
                myTr.Rollback()
            Catch
            End Try

        Finally
            ' The grid is always reloaded from the database, so after a commit or a rollback it
            ' shows what is actually stored.
            myConn.Close()
            Me.Text = SetMode(mFormtext, "Add")
            Call SetTemp()
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Uses the same all-blank check as AddData, then removes every row in Occcode, not only the
    ''' focused one.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        Dim mCntfree As Integer = 0
        Dim mCntRec As Integer
        GridView.MoveFirst()
        For mCntRec = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Occcode") = "" Then
                mCntfree = mCntfree + 1
            Else
                mCntfree = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If mCntfree > 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mCriteria As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mCriteria = "Select * From  Occcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCriteria
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' The row check runs inside the transaction; if the table is already empty, it shows
            ' the not-found message and exits without committing or deleting.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            mCriteria = "Delete From Occcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCriteria
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()
            ' After the commit the grid reloads; the table is now empty, so it shows 24 blank
            ' rows.
            Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                myTr.Rollback()
            Catch
            End Try

        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" opens a preview and needs print rights; any other value opens the report designer and
    ''' needs design rights.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mRep As New StiReport
        ' The report definition is Rep_Occcode.mrt in the folder held by myReportPath; a missing
        ' or invalid file raises an error that shows the error message.
        Dim mPath As String = myReportPath & "\Rep_Occcode.mrt"
        Dim mCriteria As String = ""
        Dim mDs As DataSet

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mCriteria = "Select * From Occcode Order By Occcode"

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mCriteria, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mCriteria, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mCriteria, myConn)
            End Select
            mDs = New DataSet
            myAdapter.Fill(mDs, "Occcode")
            ' Only preview mode stops on an empty table, so the designer can still open a report
            ' with no data.
            If mChkprintdata = "P" Then
                If mDs.Tables("Occcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If


            mRep.ScriptLanguage = StiReportLanguageType.VB
            mRep.Load(mPath)
            mRep.Compile()
            ' Company and user names are passed to the report under the names Companyname and
            ' Printname, and RegData then supplies the dataset whose table is named Occcode.
            mRep("Companyname") = myCompanyName
            mRep("Printname") = myUserName

            mRep.RegData(mDs)

            If mChkprintdata = "P" Then
                mRep.Show()
            Else
                mRep.Design()
            End If


            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The cursor is reset here as well as before the not-found message, so no exit path
            ' leaves the wait cursor showing.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Grid edits stay in memory; adding or removing rows changes the database only when SaveData
    ''' runs.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Occcode"), "")
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' Removes just the focused grid row; after a save the table holds only the rows that
        ' remain.
        GridView.DeleteRow(GridView.FocusedRowHandle)
    End Sub

End Class
