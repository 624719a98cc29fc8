' Windows form for keeping condition records: a header (code, description, type, pay type) in
' Conditionhead and numbered quantity ranges with pay amounts in Conditiondetail, shown in a grid.
' On load it applies a language file, reads the user's Permission row, then starts a blank
' Add-mode entry with 18 empty grid rows. The form title carries the Add or Edit mode: ClearText
' and ShowConditioncode set it, and SaveData reads it to choose AddData or EditData. Each database
' method builds its own connection from the shared myDatabasetype and myStrConn globals, picking
' the OleDb, SQL Server or MySQL provider. Saves and deletes write header and detail rows in one
' transaction, and printing fills a Stimulsoft report from View_condition.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class Frm_condition
    ''' <summary>
    ''' Permission flags compared against "N" only. They start as "Y", so if no Permission row
    ''' exists for this user and form, every action stays allowed.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Form title as it stands after SetLanguage has translated it; SetMode builds the Add or Edit
    ''' title from this base text.
    ''' </summary>
    Dim mFormtext As String = ""
    Dim mChkrundoc As String = "N"
    Dim mImmages As Object
    Dim mBitConvert As Byte()
    ''' <summary>
    ''' Held False while SetTemp or the add/remove buttons change grid rows, and set back to True
    ''' afterwards.
    ''' </summary>
    Dim mChkLoop As Boolean = False
    Dim mPathfile As String = ""
    ''' <summary>
    ''' Default message texts. SetLanguage replaces each one from an MSG line of the language file,
    ''' and mErrorMsg is always shown with the exception message appended.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลรหัสสินค้า โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private Function ParamName(ByVal mIndex As Integer) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & mIndex
    End Function
    Private Sub SetParams(ByVal mCommand As Object, ByVal ParamArray mValues() As Object)
        mCommand.Parameters.Clear()
        For mIndex As Integer = 0 To mValues.Length - 1
            mCommand.Parameters.AddWithValue("@p" & mIndex, mValues(mIndex))
        Next
    End Sub
    ''' <summary>
    ''' The order matters: the language file is applied before the title is stored in mFormtext, and
    ''' permissions are checked before ClearText. This keeps a user without open rights from ever
    ''' loading the blank grid.
    ''' </summary>
    Private Sub Frm_condition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        If mCanopen = "N" Then
            Me.Close()
            Exit Sub
        End If
        Call ClearText()
    End Sub
    Private Sub SetLanguage()
        ' The language file is named after the form, in a Language folder beside the program;
        ' without it the designer texts and default messages stay in use.
        Dim mFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFilename) = True Then
            Exit Sub
        End If
        Dim aryTextFile As String
        Dim aryData() As String
        Dim strsplit As String
        Dim sr As System.IO.StreamReader
        sr = IO.File.OpenText(mFilename)
        Try
            ' Both combo boxes are emptied so CMB lines can refill them. ClearText then selects
            ' index 0, so the file must give each combo at least one item.
            ComboConditiontype.Items.Clear()
            ComboConditionpaytype.Items.Clear()
            aryTextFile = sr.ReadLine()
            Do Until aryTextFile Is Nothing
                ' Each line is comma separated; the first field is a tag naming the control kind,
                ' and the helper called for that tag reads the rest.
                aryData = Split(aryTextFile, ",")
                strsplit = Trim(aryData(0))
                Select Case strsplit
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        Call ShowLangText(Me, TabControl, ToolTip, aryData)
                    Case "RBT"
                        Call ShowLangRadio(Me, TabControl, aryData)
                    Case "CMB"
                        Call ShowLangCombo(Me, TabControl, aryData)
                    Case "FRM"
                        Call ShowLangForm(Me, aryData)
                    Case "TST", "TSP"
                        Call ShowLangToolStrip(Me, aryData)
                    Case "GRD"
                        Call ShowLangGrid(Me, GridView, aryData)
                    ' For MSG lines the second field picks which message text is replaced, for
                    ' example a line tagged MSG,DEL replaces the delete confirmation.
                    Case "MSG"
                        If aryData(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                        If aryData(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                        If aryData(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                        If aryData(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                        If aryData(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                        If aryData(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                        If aryData(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(aryData(1), aryData)
                        End If
                End Select
                ' Reading stops at end of file or at the first blank or whitespace-only line, so
                ' entries after a blank line are ignored.
                aryTextFile = sr.ReadLine()
                If Trim(aryTextFile).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        Finally
            If sr IsNot Nothing Then
                sr.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads the current user's rights for this form from the Permission table, matched on
    ''' myUserCode and the form's Name. It disables the matching toolbar buttons for any right set
    ''' to "N".
    ''' </summary>
    Private Sub CleckPermission()
        ' เช็คว่าสามารถเปิดฟอร์มนี้ได้ไหม
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim strOpen As String = ""
        Dim mFormname As String = Me.Name
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            strOpen = "Select * From Permission Where Usercode=" & ParamName(0) & " "
            strOpen = strOpen & "And Formname=" & ParamName(1)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strOpen
                .Connection = myConn
                Call SetParams(myCmd, myUserCode, mFormname)
                ' The reader is left open here and is not closed afterwards; closing the
                ' connection at the end is what releases it.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows is tested after Read, so the flags come from the first matching row; with no
            ' row they keep their "Y" defaults.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled if either adding or editing is allowed, because one button
                ' serves both modes.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then myConn.Close()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Form-level shortcuts. Enter and Down move to the next control and Up to the previous one by
    ''' sending Tab or Shift+Tab, and F2 to F12 mirror the toolbar. These only fire while KeyPreview
    ''' is True, which the grid focus handlers switch.
    ''' </summary>
    Private Sub Frm_condition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then '----- Language file setup -----
            If myVersion = "SS" Then Exit Sub '--- cheack version ss ---
            myFormParameterStrA = Me.Name
            Dim frm As New Frm_language
            frm.Location = New Point(myScreenX, myScreenY)
            frm.ShowDialog()
        End If
    End Sub
    Private Sub Frm_condition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character so it does not reach the focused control once KeyDown has
        ' already turned it into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to a new blank entry: the title goes to Add mode so the next save inserts,
    ''' fields are emptied, both combos go to their first item, and the grid is rebuilt.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtConditioncode.Text = ""
        TxtConditiondes.Text = ""
        ComboConditiontype.SelectedIndex = 0
        ComboConditionpaytype.SelectedIndex = 0

        Call SetTemp()

        TxtConditioncode.Focus()
    End Sub
    ''' <summary>
    ''' Binds the grid to Conditiondetail rows whose code is 'BLANK', which gives it the table's
    ''' columns. It then appends 18 rows numbered 1 to 18 with zero quantities and amount, ready for
    ''' typing.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim strSql As String = ""
        strSql = "Select * From Conditiondetail Where Conditioncode='BLANK' "
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
            End Select
            Dim myTable As New DataSet
            myAdapter.Fill(myTable, "Conditiondetail")

            GridControl.DataSource = myTable.Tables("Conditiondetail")

            ' Each AddNewRow focuses the new row, so SetFocusedRowCellValue fills that row before
            ' the next one is added.
            For i As Integer = 1 To 18
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Items"), i)
                GridView.SetFocusedRowCellValue(GridView.Columns("Beginquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Endquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0.0)
            Next

            GridView.MoveFirst()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            ' Runs on success and on error, so the flag is always restored even when the fill
            ' fails.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    ''' <summary>
    ''' Chooses insert or update from the mode in the title, not from whether the code exists. F12
    ''' or a successful lookup changes that mode.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new header and its detail rows in one transaction after checking the code is not
    ''' empty, confirming with the user and checking the code is not already in Conditionhead.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub

        If Trim(TxtConditioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
                myDbType = New MySqlDbType
        End Select

        Dim mStrExec As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' ReadCommitted transaction shared by the duplicate check and every insert, so the
            ' header and detail rows commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStrExec = "Select * From  Conditionhead Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditioncode.Text)
                mySqldr = .ExecuteReader
                mySqldr.Read()
                ' On a duplicate the method leaves before any insert has run; the Finally block
                ' still closes the connection.
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                Else
                    mySqldr.Close()
                End If
            End With
            mStrExec = "Insert Into Conditionhead (Conditioncode, Conditiondes, Conditiontype, Conditionpaytype) "
            mStrExec = mStrExec & " Values (" & ParamName(0) & ","
            mStrExec = mStrExec & "" & ParamName(1) & ","
            mStrExec = mStrExec & "" & ParamName(2) & ","
            mStrExec = mStrExec & "" & ParamName(3) & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                ' Type and pay type are stored as the first character of the combo text, for
                ' example an item reading "2 ..." stores "2". ShowConditioncode maps these codes
                ' back to list positions, so item texts must begin with their code.
                Call SetParams(myCmd, TxtConditioncode.Text, TxtConditiondes.Text, Mid(ComboConditiontype.Text, 1, 1), Mid(ComboConditionpaytype.Text, 1, 1))
                .ExecuteNonQuery()
            End With

            ' The grid is walked through its focused row, starting at the first and moving down
            ' once per pass, so GetFocusedRowCellValue reads row i.
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                ' Only rows with a begin or end quantity above zero are saved; a row with just a
                ' pay amount is dropped.
                If GridView.GetFocusedRowCellValue("Beginquan") > 0 Or GridView.GetFocusedRowCellValue("Endquan") > 0 Then

                    mStrExec = "Insert Into Conditiondetail(Conditioncode,Items,Beginquan,Endquan,Paymoney)"
                    mStrExec = mStrExec & " Values (" & ParamName(0) & ","
                    mStrExec = mStrExec & "" & ParamName(1) & ","
                    mStrExec = mStrExec & "" & ParamName(2) & ","
                    mStrExec = mStrExec & "" & ParamName(3) & ","
                    mStrExec = mStrExec & "" & ParamName(4) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrExec
                        .Connection = myConn
                        .Transaction = myTr
                        ' Items is saved as the row's position (i + 1), not the grid's Items cell.
                        ' For example, if only rows 1 and 3 are filled, they are stored as items 1
                        ' and 3.
                        Call SetParams(myCmd, TxtConditioncode.Text, (i + 1), GridView.GetFocusedRowCellValue("Beginquan"), GridView.GetFocusedRowCellValue("Endquan"), GridView.GetFocusedRowCellValue("Paymoney"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            myTr.Commit()
            myConn.Close()
            ' The shared myClearText setting decides whether the form resets after a successful
            ' save or keeps the entry on screen.
            If myClearText = "Y" Then Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try, so a failure there does not hide the message already shown
            ' for the first error.
            Try
                myTr.Rollback()
            Catch ex1 As Exception

            End Try
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Updates an existing header and replaces all its detail rows in one transaction; the code
    ''' must already exist in Conditionhead.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtConditioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
                myDbType = New MySqlDbType
        End Select

        Dim mStrExec As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStrExec = "Select * From  Conditionhead Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditioncode.Text)
                mySqldr = .ExecuteReader
                mySqldr.Read()
                ' A missing code stops the edit before any change. The Finally block below still
                ' runs and puts the title back into Add mode.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                Else
                    mySqldr.Close()
                End If
            End With
            mStrExec = " Update Conditionhead Set "
            mStrExec = mStrExec & "Conditiondes=" & ParamName(0) & ","
            mStrExec = mStrExec & "Conditiontype=" & ParamName(1) & ","
            mStrExec = mStrExec & "Conditionpaytype=" & ParamName(2) & " "
            mStrExec = mStrExec & "Where Conditioncode=" & ParamName(3) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditiondes.Text, Mid(ComboConditiontype.Text, 1, 1), Mid(ComboConditionpaytype.Text, 1, 1), TxtConditioncode.Text)
                .ExecuteNonQuery()
            End With

            ' Detail rows are not matched one by one. All rows for the code are deleted and the
            ' grid's rows are inserted again under the same filter as AddData.
            mStrExec = "Delete From Conditiondetail "
            mStrExec = mStrExec & "Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditioncode.Text)
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Beginquan") > 0 Or GridView.GetFocusedRowCellValue("Endquan") > 0 Then
                    mStrExec = "Insert Into Conditiondetail(Conditioncode,Items,Beginquan,Endquan,Paymoney)"
                    mStrExec = mStrExec & " Values (" & ParamName(0) & ","
                    mStrExec = mStrExec & "" & ParamName(1) & ","
                    mStrExec = mStrExec & "" & ParamName(2) & ","
                    mStrExec = mStrExec & "" & ParamName(3) & ","
                    mStrExec = mStrExec & "" & ParamName(4) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrExec
                        .Connection = myConn
                        .Transaction = myTr
                        Call SetParams(myCmd, TxtConditioncode.Text, (i + 1), GridView.GetFocusedRowCellValue("Beginquan"), GridView.GetFocusedRowCellValue("Endquan"), GridView.GetFocusedRowCellValue("Paymoney"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch ex1 As Exception
            End Try
            Exit Sub
        Finally
            ' Whenever the edit gets past the confirmation, whether it succeeds, fails or finds no
            ' record, the form returns to Add mode. A second F2 without a new lookup therefore
            ' tries an insert.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    ''' <summary>
    ''' Deletes the header and all detail rows for the code in one transaction after the rights
    ''' check, the empty-code check, a confirmation and an existence check, then resets the form.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub

        If Trim(TxtConditioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mStrExec As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mStrExec = "Select * From  Conditionhead Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditioncode.Text)
                mySqldr = .ExecuteReader
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                Else
                    mySqldr.Close()
                End If
            End With

            ' Header and detail deletes share the transaction, so an error in the second rolls
            ' back the first.
            mStrExec = "Delete From Conditionhead "
            mStrExec = mStrExec & "Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditioncode.Text)
                .ExecuteNonQuery()
            End With

            mStrExec = "Delete From Conditiondetail "
            mStrExec = mStrExec & "Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrExec
                .Connection = myConn
                .Transaction = myTr
                Call SetParams(myCmd, TxtConditioncode.Text)
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()

            Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch ex1 As Exception

            End Try
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Leaving the code box looks the code up. A code that is not found leaves the typed values and
    ''' the current mode as they are.
    ''' </summary>
    Private Sub TxtConditioncode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtConditioncode.Leave
        If TxtConditioncode.Text.Length > 0 Then
            Call ShowConditioncode(TxtConditioncode.Text)
        End If
    End Sub
    ''' <summary>
    ''' The lookup dialog returns its choice through the shared myFormParameterStrA. The value is
    ''' cleared first, so closing the dialog without a choice loads nothing.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim frm As Frm_seekcondition = New Frm_seekcondition
        frm.Location = New Point(myScreenX, myScreenY)
        myFormParameterStrA = ""
        frm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowConditioncode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Loads a header and its detail rows by code and switches the form to Edit mode. If nothing is
    ''' found, the fields, grid and mode are left unchanged.
    ''' </summary>
    Private Sub ShowConditioncode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim strSql As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            strSql = "Select * From Conditionhead Where Conditioncode=" & ParamName(0)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                Call SetParams(myCmd, SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtConditioncode.Text = mySqldr.Item("Conditioncode")
                TxtConditiondes.Text = mySqldr.Item("Conditiondes")
                ' Any type other than "1" selects the second type item.
                If mySqldr.Item("Conditiontype") = "1" Then
                    ComboConditiontype.SelectedIndex = 0
                Else
                    ComboConditiontype.SelectedIndex = 1
                End If
                ' Pay type codes "1", "2" and "3" select items 0, 1 and 2; any other value keeps
                ' the current selection.
                If mySqldr.Item("Conditionpaytype") = "1" Then
                    ComboConditionpaytype.SelectedIndex = 0
                End If
                If mySqldr.Item("Conditionpaytype") = "2" Then
                    ComboConditionpaytype.SelectedIndex = 1
                End If
                If mySqldr.Item("Conditionpaytype") = "3" Then
                    ComboConditionpaytype.SelectedIndex = 2
                End If

                ' The reader is closed before the adapter runs its query on the same connection,
                ' since a connection cannot serve a second command while a reader is still open on
                ' it.
                mySqldr.Close()

                strSql = "Select * From Conditiondetail Where Conditioncode=" & ParamName(0)
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
                End Select
                ' The adapter's select command gets the same parameter naming as other commands,
                ' so ParamName(0) in strSql matches "@p0".
                Call SetParams(myAdapter.SelectCommand, SeekCode)
                Dim myTable As New DataSet
                myAdapter.Fill(myTable, "Conditiondetail")

                GridControl.DataSource = myTable.Tables("Conditiondetail")
            End If
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report and any other value opens the report designer; each path checks its
    ''' own permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else

            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim rpt As New Stimulsoft.Report.StiReport
        Dim mFileName As String = myReportPath & "\Rep_conditioncode.mrt"
        Dim strSql As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Data comes from View_condition filtered by the code in the text box, so the saved
            ' record is printed, not unsaved grid edits.
            strSql = "Select * From View_condition Where Conditioncode =" & ParamName(0) & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, CType(myConn, MySqlConnection))
            End Select
            Call SetParams(myAdapter.SelectCommand, TxtConditioncode.Text)
            Dim myTable As New DataSet
            myAdapter.Fill(myTable, "View_condition")

            ' Only printing requires rows. Design mode opens the report even when the code matches
            ' nothing, so the layout can be edited with empty data.
            If mChkprintdata = "P" Then
                If myTable.Tables("View_condition").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            rpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            rpt.Load(mFileName)
            ' The report is compiled before its variables are set, so Companyname and Printname
            ' are assigned on the compiled report.
            rpt.Compile()

            rpt("Companyname") = myCompanyName
            rpt("Printname") = myUserName

            ' The whole DataSet is registered, so the report sees the table by the name
            ' "View_condition" used in Fill.
            rpt.RegData(myTable)
            If mChkprintdata = "P" Then
                rpt.Show()
            Else
                rpt.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Appends one zeroed row numbered after the current row count. The extra AddNewRow followed by
    ''' deleting the focused row leaves the first added row in place and removes the second.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Items"), (GridView.RowCount + 1))
        GridView.SetFocusedRowCellValue(GridView.Columns("Beginquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Endquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0.0)
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Removes the focused row. Because saves number items by position, items after it shift up by
    ''' one when next saved.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
        End If
        mChkLoop = True
    End Sub
    ''' <summary>
    ''' Turning KeyPreview off while the grid has focus lets the grid keep Enter and arrow keys for
    ''' its own editing and navigation instead of the form turning them into Tab.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub
    ''' <summary>
    ''' Repeats the form's function-key shortcuts while KeyPreview is off, so F2 to F12 still work
    ''' inside the grid; Enter, arrows and Ctrl+L are left to the grid.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
    End Sub

    '------End of form ----------
End Class
