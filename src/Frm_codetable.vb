Imports MySql.Data
Imports Stimulsoft.Report
''' <summary>
''' The screen of a code table: one row per code, a code column (the key) and a description column.
''' Frm_roomtypecode, Frm_floorcode, Frm_buildcode, Frm_groupdoc, Frm_argroupcode and
''' Frm_apgroupcode inherit it, each naming its own table, columns, report and texts in SetCodeTable.
''' The form title carries the Add or Edit mode; a double-click on a grid row loads that row for
''' editing, and SaveData reads the mode back from the title to choose between insert and update.
''' </summary>
Public Class Frm_codetable
    ''' <summary>
    ''' These defaults hold until CleckPermission finds a Permission row for this user and form.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    Dim mFormtext As String = ""
    '*Message*//
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    '*Table*//
    Dim mTable As String = ""
    Dim mCodefield As String = ""
    Dim mDesfield As String = ""
    Dim mReportfile As String = ""

    ''' <summary>
    ''' Called by the constructor of each screen. mTopic is the code's label; the title and the tab
    ''' page are named after it. The controls and grid columns take the names of the columns, as
    ''' the screen's language file (Language\&lt;form name&gt;.ns) lists them.
    ''' </summary>
    Protected Sub SetCodeTable(ByVal mFormname As String, ByVal mTablename As String, ByVal mCode As String, ByVal mDes As String, ByVal mReport As String, ByVal mTopic As String)
        Me.Name = mFormname
        Me.Text = "บันทึก" & mTopic
        TabPage1.Text = "ข้อมูล" & mTopic
        LbCode.Text = mTopic
        ColCode.Caption = mTopic
        mTable = mTablename
        mCodefield = mCode
        mDesfield = mDes
        mReportfile = mReport
        LbCode.Name = "Lb" & mCode
        TxtCode.Name = "Txt" & mCode
        LbDes.Name = "Lb" & mDes
        TxtDes.Name = "Txt" & mDes
        ColCode.Name = mCode
        ColCode.FieldName = mCode
        ColDes.Name = mDes
        ColDes.FieldName = mDes
    End Sub

    ''' <summary>
    ''' Translations are applied before mFormtext is captured, so SetMode builds on the translated
    ''' title. Permissions are read before the grid is loaded.
    ''' </summary>
    Private Sub Frm_codetable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        mFormtext = Me.Text
        Call CleckPermission()
        Call ClearText()
    End Sub
    Private Sub SetLanguage()
        Dim mLine As String
        Dim myStr() As String
        Dim mHead As String
        ' The translation file is named after the form. When it is missing, the built-in Thai
        ' texts stay in use.
        Dim mFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(mFile) Then
            Exit Sub
        End If
        Using sr As IO.StreamReader = IO.File.OpenText(mFile)
            mLine = sr.ReadLine
            Do Until mLine Is Nothing
                myStr = Split(mLine, ",")
                mHead = Trim(myStr(0))
                If mHead = "LAB" Or mHead = "BTN" Or mHead = "CHB" Or mHead = "TOT" Or mHead = "GRB" Or mHead = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, myStr)
                End If
                If mHead = "FRM" Then Call ShowLangForm(Me, myStr)
                If mHead = "TST" Or mHead = "TSP" Then Call ShowLangToolStrip(Me, myStr)
                If mHead = "GRD" Then Call ShowLangGrid(Me, GridView, myStr)
                ' For MSG lines, the second field chooses which message variable is replaced.
                If mHead = "MSG" Then
                    If myStr(1) = "ADD" Then mAddMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "EDT" Then mEditMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "WAN" Then mWarningMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "DUP" Then mDupMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(myStr(1), myStr)
                    If myStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(myStr(1), myStr)
                End If
                mLine = sr.ReadLine
                ' Reading stops at end of file or at the first blank line.
                If Trim(mLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' OleDb (type 0) takes positional "?" markers, so values are added in the order the markers
    ''' appear in the SQL. SqlClient and MySQL match the "@" name.
    ''' </summary>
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
    ''' Sets up myConn and myCmd for the current database type (0 OleDb, 1 SqlClient, 2 MySQL).
    ''' </summary>
    Private Sub NewConnection()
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
        With myConn
            'ถ้า Database เปิดอยู่
            If .State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
        End With
    End Sub
    ''' <summary>
    ''' Only "N" refuses an action; with no Permission row every action stays allowed.
    ''' </summary>
    Private Sub CleckPermission()
        Dim mStr As String
        Try
            Call NewConnection()
            mStr = "Select * From Permission Where Usercode=" & ParamName("Usercode") & " "
            mStr &= "And Formname=" & ParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                AddParam("Usercode", myUserCode & "")
                AddParam("Formname", Me.Name)
                mySqldr = .ExecuteReader
            End With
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
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' KeyPreview is on, so the form sees these keys before the focused control.
    ''' </summary>
    Private Sub Frm_codetable_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor for this form, except when myVersion is "SS".
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myFrm As New Frm_language
                myFrm.Location = New Point(myScreenX, myScreenY)
                myFrm.ShowDialog()
            End If
        End If
    End Sub
    Private Sub Frm_codetable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the Enter character that KeyDown has already turned into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

#Region "Function"
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Back to Add mode with empty fields, and the grid reloaded from the table.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtCode.Text = ""
        TxtDes.Text = ""
        Call SetTemp()
        TxtCode.Focus()
    End Sub
    ''' <summary>
    ''' Fills the grid with every row of the table in code order.
    ''' </summary>
    Private Sub SetTemp()
        Dim myDta As DataSet
        Dim mStr As String = "Select * From " & mTable & " Order By " & mCodefield
        Try
            Call NewConnection()
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mStr, myConn)
            End Select
            myDta = New DataSet
            myAdapter.Fill(myDta, mTable)
            GridControl.DataSource = myDta.Tables(mTable)
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A double-click on a row puts its code and description in the fields and switches to Edit
    ''' mode, so the next save updates that row.
    ''' </summary>
    Protected Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount = 0 Then Exit Sub
        TxtCode.Text = GridView.GetFocusedRowCellValue(mCodefield) & ""
        TxtDes.Text = GridView.GetFocusedRowCellValue(mDesfield) & ""
        Me.Text = SetMode(mFormtext, "Edit")
        TxtDes.Focus()
    End Sub
#End Region

#Region "Save_Database"
    ''' <summary>Whether the code in the field is in the table, read in the open transaction.</summary>
    Private Function CodeExists() As Boolean
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = "Select * From " & mTable & " Where " & mCodefield & "=" & ParamName("Code")
            .Connection = myConn
            .Transaction = myTr
            .Parameters.Clear()
            AddParam("Code", TxtCode.Text)
            mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        CodeExists = mySqldr.HasRows
        mySqldr.Close()
    End Function

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub
    ''' <summary>
    ''' Inserts a new code. A code that is already in the table is refused with mDupMsg.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        If Trim(TxtCode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Dim mStr As String
        Try
            Call NewConnection()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            If CodeExists() = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myConn.Close()
                Exit Sub
            End If
            mStr = "Insert Into " & mTable & "(" & mCodefield & "," & mDesfield & ")"
            mStr &= " Values (" & ParamName("Code") & "," & ParamName("Des") & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddParam("Code", TxtCode.Text)
                AddParam("Des", TxtDes.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            ' myClearText decides whether the fields are emptied after a save; the list is
            ' reloaded either way.
            If myClearText = "Y" Then
                Call ClearText()
            Else
                Call SetTemp()
            End If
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
    ''' <summary>
    ''' Updates the description of the code in the field. The code itself is the key and is not
    ''' changed.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtCode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Dim mStr As String
        Try
            Call NewConnection()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            If CodeExists() = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myConn.Close()
                Exit Sub
            End If
            ' The description marker comes first, so its value is added first (OleDb binds by
            ' position).
            mStr = "Update " & mTable & " Set " & mDesfield & "=" & ParamName("Des") & " "
            mStr &= "Where " & mCodefield & "=" & ParamName("Code")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddParam("Des", TxtDes.Text)
                AddParam("Code", TxtCode.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            Me.Text = SetMode(mFormtext, "Add")
            If myClearText = "Y" Then
                Call ClearText()
            Else
                Call SetTemp()
            End If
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

#Region "Delete_Database"
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    ''' <summary>
    ''' Deletes the row of the code in the field, after a confirmation.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtCode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Dim mStr As String
        Try
            Call NewConnection()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            If CodeExists() = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myConn.Close()
                Exit Sub
            End If
            mStr = "Delete From " & mTable & " Where " & mCodefield & "=" & ParamName("Code")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddParam("Code", TxtCode.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            Call ClearText()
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
    ''' "P" shows the report and "D" opens the designer, each checked against its own right.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Dim myDta As DataSet
        Dim myRepo As New StiReport
        Dim myRptname As String = myReportPath & "\" & mReportfile
        Dim mStr As String = "Select * From " & mTable & " Order By " & mCodefield
        Try
            Cursor.Current = Cursors.WaitCursor
            Call NewConnection()
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mStr, myConn)
            End Select
            myDta = New DataSet
            myAdapter.Fill(myDta, mTable)
            ' The empty-data check applies only to printing, so the designer can still open when
            ' the table has no rows.
            If mChkprintdata = "P" Then
                If myDta.Tables(mTable).Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            myRepo.ScriptLanguage = StiReportLanguageType.VB
            myRepo.Load(myRptname)
            ' The report is compiled before its variables are set and its data is registered.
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
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
