' Maintains the Bookcode table from a single-record form: the user types or looks up a code, then
' saves, deletes, previews or designs a report over the whole table. Every database call builds a
' fresh connection and command of the provider chosen by myDatabasetype into shared globals, opens
' it with myStrConn and closes it before returning. On load the form applies the language file,
' records its title, reads per-form permission flags and clears the fields; those flags then gate
' each action. Whether saving inserts or updates is carried in the form title: a lookup sets it to
' Edit, and clearing sets it back to Add.
Imports MySql.Data
Public Class Frm_bookcode
    ''' <summary>
    ''' Permission flags, each normally "Y" or "N". They start at "Y", so a user with no Permission
    ''' row for this form keeps every right. Only an exact "N", after upper-casing, ever blocks an
    ''' action.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Holds the title as it stands after translation at load. It is the base passed to SetMode, so
    ''' each mode change starts from the plain title rather than the currently decorated one.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default messages. MSG lines in the language file replace them by code (ERR, ADD, EDT, DEL,
    ''' WAN, NFD, DUP). The ERR text is used as a prefix joined to the exception message.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"

    Private Sub Frm_bookcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here. The language file is applied before the title is captured, so
        ' mFormtext holds the translated title. Permissions are read before ClearText puts the
        ' form into Add mode.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()

        ' Keep Default Language
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub

    Private Sub SetLanguage()
        ' The language file is the startup folder's Language subfolder plus the form name with a
        ' .ns extension. When it is absent, the controls keep their designer text and the messages
        ' keep their defaults.
        Dim myLanguagefile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(myLanguagefile) Then
        Else
            Using sr As IO.StreamReader = IO.File.OpenText(myLanguagefile)
                Dim LineRead As String
                Dim myStr() As String

                Dim mType As String = ""
                LineRead = sr.ReadLine()
                Do Until LineRead Is Nothing
                    ' Each line is comma-separated with the record type in field 0; for MSG lines
                    ' field 1 is the message code, e.g. a line starting MSG,DUP replaces mDupMsg
                    ' with what ShowLangMSG builds from the fields.
                    myStr = Split(LineRead, ",")
                    mType = Trim(myStr(0))
                    If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, myStr)
                    End If
                    If mType = "RBT" Then
                        ShowLangRadio(Me, TabControl, myStr)
                    End If
                    If mType = "CMB" Then
                        ShowLangCombo(Me, TabControl, myStr)
                    End If
                    If mType = "FRM" Then
                        ShowLangForm(Me, myStr)
                    End If
                    If mType = "TST" Or mType = "TSP" Then
                        ShowLangToolStrip(Me, myStr)
                    End If
                    If mType = "MSG" Then
                        If myStr(1) = "ADD" Then mAddMsg = ShowLangMSG(myStr(1), myStr)
                        If myStr(1) = "EDT" Then mEditMsg = ShowLangMSG(myStr(1), myStr)
                        If myStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(myStr(1), myStr)
                        If myStr(1) = "WAN" Then mWarningMsg = ShowLangMSG(myStr(1), myStr)
                        If myStr(1) = "DUP" Then mDupMsg = ShowLangMSG(myStr(1), myStr)
                        If myStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(myStr(1), myStr)
                        If myStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(myStr(1), myStr)
                    End If
                    LineRead = sr.ReadLine()
                    ' Reading stops at the first blank line as well as at end of file. At end of
                    ' file LineRead is Nothing, which Trim turns into an empty string, so the same
                    ' test ends the loop. Any lines after a blank line are ignored.
                    If Trim(LineRead).Length = 0 Then
                        Exit Do
                    End If
                Loop
                sr.Close()
            End Using
        End If
    End Sub

    Private Function SqlParamName(ByVal mName As String) As String
        ' Builds the placeholder text for a parameter. OleDb (type 0) uses positional ?, while the
        ' other providers use @name, so SqlParamName("Bookcode") gives either ? or @Bookcode.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub AddSqlParam(ByVal mName As String, ByVal mValue As Object)
        ' The parameter is always named @name. OleDb ignores the name and binds by position, so
        ' callers must add parameters in the same order as their placeholders appear in the SQL.
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = "@" & mName
        myParam.Value = mValue
        myCmd.Parameters.Add(myParam)
    End Sub

    Private Sub CleckPermission()
        ' Types 0, 1 and 2 pick OleDb, SQL Server and MySQL objects. The same switch opens every
        ' database method in this form.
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
        Dim mySql As String = ""
        Dim myFormname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Permission Where Usercode=" & SqlParamName("Usercode") & " "
            mySql = mySql & "And Formname=" & SqlParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Usercode", myUserCode)
                AddSqlParam("Formname", myFormname)
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query returned anything, and Read positions on the first
            ' row. If several rows match, only the first row's flags are used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString().ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString().ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString().ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString().ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString().ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString().ToUpper

                ' Save stays enabled while either add or edit is allowed, because SaveData chooses
                ' between them later from the mode.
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

                ' Canopen "N" overrides the other flags: it turns every right off and disables the
                ' whole tab control, so the fields cannot be used either.
                If mCanopen = "N" Then
                    mCanadd = "N"
                    mCanedit = "N"
                    mCandelete = "N"
                    mCanprint = "N"
                    mCandesign = "N"
                    ToolStripSave.Enabled = False
                    ToolStripDel.Enabled = False
                    ToolStripPrint.Enabled = False
                    ToolStripDesign.Enabled = False
                    TabControl.Enabled = False
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On a connection or query error, the flags keep their "Y" defaults unless the failure
            ' came partway through reading them.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_bookcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down arrow move focus forward, and Up arrow moves it back, by sending Tab or
        ' Shift+Tab to the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        End If
        ' Function keys by their Keys value: 113 is F2 save, 114 is F3 delete, 115 is F4 clear,
        ' 116 is F5 preview, 117 is F6 report design, 120 is F9 close, and 123 is F12, which
        ' applies SwitchMode to the title.
        If e.KeyCode = 113 Then
            SaveData()
        ElseIf e.KeyCode = 114 Then
            DeleteData()
        ElseIf e.KeyCode = 115 Then
            ClearText()
        ElseIf e.KeyCode = 116 Then
            PrintData("P")
        ElseIf e.KeyCode = 117 Then
            PrintData("D")
        ElseIf e.KeyCode = 120 Then
            Me.Close()
        ElseIf e.KeyCode = 123 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myfrm As New Frm_language
                myfrm.Location = New Point(myScreenX, myScreenY)
                myfrm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_bookcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so it is not passed on to the focused control
        ' after KeyDown has already turned Enter into a Tab.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' Setting the title back to Add mode is what makes the next save an insert.
        Me.Text = SetMode(mFormtext, "Add")
        TxtBookcode.Text = ""
        TxtBookdes.Text = ""
        TxtBookname.Text = ""
        TxtBookacc.Text = ""
        TxtBookcode.Focus()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' With both add and edit denied, nothing happens. Otherwise the mode read from the title
        ' picks the path, and AddData or EditData repeats its own check, so in Edit mode with only
        ' add allowed the save does nothing.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else : EditData()
        End If
    End Sub

    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        ' Only the code is required, and a blank code is refused. Description, name and account
        ' may be empty strings.
        If Trim(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The existence check and the insert share one read-committed transaction on one
            ' connection.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySql = "Select * From Bookcode Where Bookcode = " & SqlParamName("Bookcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Bookcode", TxtBookcode.Text)
                mySqldr = .ExecuteReader
            End With
            ' A row with the same code blocks the insert. Leaving without Commit and then closing
            ' the connection discards the open transaction.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before the insert runs, because these providers do not
            ' run another command on a connection while a reader is open on it.
            mySqldr.Close()

            mySql = " INSERT INTO Bookcode ( Bookcode,Bookdes,Bookname,Bookacc )"
            mySql = mySql & " VALUES ( " & SqlParamName("Bookcode") & ", "
            mySql = mySql & " " & SqlParamName("Bookdes") & ","
            mySql = mySql & " " & SqlParamName("Bookname") & ","
            mySql = mySql & " " & SqlParamName("Bookacc") & " ) "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Parameters are added in placeholder order (code, description, name, account) so
                ' that positional OleDb binding matches.
                AddSqlParam("Bookcode", TxtBookcode.Text)
                AddSqlParam("Bookdes", TxtBookdes.Text)
                AddSqlParam("Bookname", TxtBookname.Text)
                AddSqlParam("Bookacc", TxtBookacc.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()

            ' myClearText is a shared setting that decides whether a successful insert empties the
            ' fields. Otherwise they stay filled and the form remains in Add mode.
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' Rollback is attempted on any failure, and its own errors are swallowed, because the
            ' failure may have come before this transaction began or after it was committed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySql = "Select * From Bookcode Where Bookcode = " & SqlParamName("Bookcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Bookcode", TxtBookcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Editing requires the code to exist already. Codes cannot be renamed here, because
            ' Bookcode appears only in the WHERE clause.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            mySql = " Update Bookcode Set "
            mySql = mySql & " Bookdes = " & SqlParamName("Bookdes") & ", "
            mySql = mySql & " Bookname = " & SqlParamName("Bookname") & ","
            mySql = mySql & " Bookacc = " & SqlParamName("Bookacc") & "  "
            mySql = mySql & "Where Bookcode=" & SqlParamName("Bookcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' The WHERE value is added last because its placeholder comes last in the
                ' statement. With OleDb binding by position, adding it first would put the code
                ' into Bookdes.
                AddSqlParam("Bookdes", TxtBookdes.Text)
                AddSqlParam("Bookname", TxtBookname.Text)
                AddSqlParam("Bookacc", TxtBookacc.Text)
                AddSqlParam("Bookcode", TxtBookcode.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            If myClearText = "Y" Then ClearText()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every exit from the Try, including the not-found return. So any edit
            ' attempt that reaches the database puts the title back to Add mode, while the typed
            ' values remain unless they were cleared after the commit.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySql = "Select * From Bookcode Where Bookcode = " & SqlParamName("Bookcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Bookcode", TxtBookcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Deleting a code that does not exist shows the not-found message and leaves the
            ' fields as they are.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            mySql = "Delete From Bookcode "
            mySql = mySql & "Where Bookcode=" & SqlParamName("Bookcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                AddSqlParam("Bookcode", TxtBookcode.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            ' Unlike add and edit, a successful delete always clears the fields, whatever
            ' myClearText holds.
            ClearText()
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

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myfrm As New Frm_seekbookcode
        myfrm.Location = New Point(myScreenX, myScreenY)
        ' The lookup dialog hands back the chosen code in the shared myFormParameterStrA. A blank
        ' value leaves the form untouched.
        myfrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowBookcode(myFormParameterStrA)
        End If
    End Sub

    Private Sub ShowBookcode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub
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
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Bookcode Where Bookcode=" & SqlParamName("Bookcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                AddSqlParam("Bookcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A found code switches the form to Edit mode and fills all four boxes. If nothing
            ' matches, the fields and mode stay as they were. Assigning a NULL column to a text
            ' box raises a cast error, which the Catch reports.
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtBookcode.Text = mySqldr.Item("Bookcode")
                TxtBookdes.Text = mySqldr.Item("Bookdes")
                TxtBookname.Text = mySqldr.Item("Bookname")
                TxtBookacc.Text = mySqldr.Item("Bookacc")
            End If
            mySqldr.Close()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    Private Sub PrintData(ByVal mChkprintdata As String)
        ' "P" means preview and needs the print right. Any other value opens the designer and
        ' needs the design right.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' Only a connection is created here. The data adapter below builds its own
        ' provider-specific command.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim myReportfile As String = myReportPath & "\Rep_Bookcode.mrt"
        Dim mySql As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The report always covers the whole table in code order, not just the record on
            ' screen.
            mySql = "Select * From Bookcode Order By Bookcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)

                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)

            End Select
            myDs = New DataSet
            ' The table is filled under the name Bookcode, which is the name RegData exposes to
            ' the report.
            myAdapter.Fill(myDs, "Bookcode")

            ' An empty table stops a preview with the not-found message, but design mode continues
            ' and opens the designer with an empty table.
            If mChkprintdata = "P" Then
                If myDs.Tables("Bookcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' The steps run in this order: set VB as the script language, load the .mrt layout
            ' from myReportPath, compile, set the Companyname and Printname variables, register
            ' the data, then show or design.
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(myReportfile)
            myReport.Compile()
            myReport("Companyname") = myCompanyName
            myReport("Printname") = myUserName
            myReport.RegData(myDs)
            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor set at the start is reset here on every path, including the
            ' empty-table exit.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
End Class
