' Maintains the rows of the Acccode table through a Windows form: a code is typed or picked from a
' seek dialog, the matching row is loaded into the controls, and save, delete, print and design
' actions then act on it. On load, captions and message texts are replaced from a per-form
' language file, the Permission table decides which actions stay enabled, and ClearText puts the
' form into add mode. Every database action rebuilds the shared myConn and myCmd for the provider
' chosen by myDatabasetype, opens them with myStrConn and closes them before returning. SaveData
' picks insert or update from the mode kept in the form caption by SetMode and ChkMode, and
' LbOldacccode holds the key an update targets. Only paytype codes 10 and 20 may be deleted or
' shared by several rows.
Imports System.IO

Public Class Frm_acccode
    ''' <summary>
    ''' Permission flags start as "Y", so every action stays allowed when no Permission row exists
    ''' for this user and form. CleckPermission overwrites them with upper-cased column values, and
    ''' each action tests only for "N".
    ''' </summary>
    Private mCanopen As String = "Y"
    Private mCanadd As String = "Y"
    Private mCanedit As String = "Y"
    Private mCandelete As String = "Y"
    Private mCanprint As String = "Y"
    Private mCandesign As String = "Y"

    ''' <summary>
    ''' Caption as it stands after SetLanguage, used as the base text that SetMode decorates with
    ''' the Add or Edit mode.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts. SetLanguage can replace any of them through MSG lines, and mErrorMsg
    ''' is used as a prefix for exception messages.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนข้อมูลโปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mNoDeleteMsg As String = "ไม่สามารถลบข้อมูลนี้ได้เนื่องจาก เป็นเลขบัญชีหลัก !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Dim mDupMsg2 As String = "ข้อมูลชนิดบัญชีซ้ำ โปรดตรวจสอบ !"

    Dim mDupMsg3 As String = "ไม่สามารถแก้ไขชนิดบัญชีได้ เนื่องจากข้อมูลซ้ำ โปรดตรวจสอบ !"

    ''' <summary>
    ''' Order matters here: the language file can change the caption and refill the combo boxes
    ''' before the caption is saved in mFormtext, and ClearText runs last so its index selections
    ''' apply to the lists as they stand after that.
    ''' </summary>
    Private Sub Frm_acccode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl1)
        SetLanguage()

        mFormtext = Me.Text
        '----- กำหนดสิทธิ์ LogIn --------------
        Call CleckPermission()
        '--------------------------------------
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Prepares text for placement inside a quoted SQL literal by doubling single quotes. For
    ''' database type 2, the MySQL provider, backslashes are also doubled because MySQL reads them
    ''' as escapes. For example, O'Neil\x becomes O''Neil\\x on type 2 and O''Neil\x on the others.
    ''' </summary>
    Private Function SqlText(ByVal mText As String) As String
        Dim mResult As String = Replace(mText, "'", "''")
        If myDatabasetype = 2 Then
            mResult = Replace(mResult, "\", "\\")
        End If
        Return mResult
    End Function
    Private Sub SetLanguage()

        ' The file is Language\<form Name>.ns under the startup folder. When it is missing, the
        ' designer texts and the default messages above stay in place.
        Dim mFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim msr As StreamReader

        If System.IO.File.Exists(mFilename) = False Then
            Exit Sub
        End If

        msr = IO.File.OpenText(mFilename)
        Try
            Dim mLine As String
            Dim mItem As String
            Dim mSplit() As String

            mLine = msr.ReadLine()

            ' The lists are emptied only when the language file exists. ClearText later selects
            ' indexes 0 and 1 in them, so the file must leave them with enough items or those
            ' selections throw.
            ComboAcctype.Items.Clear()
            ComboPaytype1.Items.Clear()
            ComboPaytype2.Items.Clear()
            ComboTaxcalc.Items.Clear()

            Do While Not mLine Is Nothing
                ' Each line holds comma-separated fields, and the trimmed first field is a tag
                ' that chooses the handler. For MSG lines, the second field names which message to
                ' replace.
                mSplit = Split(mLine, ",")
                mItem = Trim(mSplit(0))

                If mItem = "LAB" Or mItem = "BTN" Or mItem = "CHB" _
                Or mItem = "TOT" Or mItem = "GRB" Or mItem = "TAB" Then


                    Call ShowLangText(Me, TabControl1, ToolTip, mSplit)

                End If
                If mItem = "RBT" Then
                    Call ShowLangRadio(Me, TabControl1, mSplit)
                End If
                If mItem = "CMB" Then
                    Call ShowLangCombo(Me, TabControl1, mSplit)
                End If
                If mItem = "FRM" Then
                    Call ShowLangForm(Me, mSplit)
                End If
                If mItem = "TST" Or mItem = "TSP" Then
                    Call ShowLangToolStrip(Me, mSplit)
                End If

                ' Unknown message keys are ignored, and a key repeated later in the file overrides
                ' the earlier one.
                If mItem = "MSG" Then
                    If mSplit(1) = "ADD" Then mAddMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "EDT" Then mEditMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "NODEL" Then mNoDeleteMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "WAN" Then mWarningMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "DUP2" Then mDupMsg2 = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "DUP3" Then mDupMsg3 = ShowLangMSG(mSplit(1), mSplit)

                    If mSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mSplit(1), mSplit)
                    If mSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mSplit(1), mSplit)
                End If

                mLine = msr.ReadLine()
                ' Reading stops at the first blank line, so anything after it is ignored. At end
                ' of file ReadLine returns Nothing, which Trim turns into an empty string, so this
                ' test also ends the loop there.
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            'Close the file
            msr.Close()
        Finally
            ' Runs even when a handler throws part-way through the file, so the reader is released
            ' in every case.
            If Not msr Is Nothing Then msr.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Reads this user's rights for this form and applies them to the toolbar. The provider objects
    ''' are chosen as in every other action: 0 for OleDb, 1 for SqlClient and 2 for MySql.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mFormName As String
        Dim mSqlstr As String = ""
        mFormName = Me.Name

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * From Permission Where Usercode='" & SqlText(myUserCode) & "' "
            ' Rows are keyed by user code and the form's Name, so renaming the form detaches it
            ' from its permission rows.
            mSqlstr &= "And Formname='" & mFormName & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            ' Only the first matching row is used. With no row, the "Y" defaults remain and
            ' nothing is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' One Save button serves both add and edit, so it is disabled only when both
                ' rights are denied. AddData and EditData still check their own flag.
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

                ' Close is queued with BeginInvoke so it runs after the Load handler returns
                ' rather than in the middle of it.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

            myConn.Close()

        Catch ex As Exception
            ' On a failure the flags keep whatever values they had, which are the "Y" defaults
            ' unless the row was partly read.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts. Enter and Down move focus forward with a simulated Tab, and Up moves it
    ''' back with Shift+Tab. F2 to F6 mirror the toolbar actions, F9 closes the form, and F12 lets
    ''' SwitchMode change the mode shown in the caption.
    ''' </summary>
    Private Sub Frm_acccode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm = New Frm_language()
                frm.Location = New Point(myScreenX, myScreenY)
                frm.ShowDialog()
            End If
        End If
    End Sub
    Private Sub Frm_acccode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks Enter as handled so the focused control does not also receive the Enter character
        ' after KeyDown has already moved focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Returns to add mode with an empty record. LbOldacccode set to "Empty" marks that no row is
    ''' loaded, and an empty LabelPaytype makes DeleteData refuse until a row is loaded.
    ''' ComboAcctype is re-enabled because ShowAcccode locks it for some paytypes.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtAcccode.Text = ""
        TxtAccdes.Text = ""
        ' Setting index 0 fires ComboAcctype_SelectedIndexChanged only when the index actually
        ' changes. That handler resets and locks the paytype list.
        ComboAcctype.SelectedIndex = 0
        ComboAcctype.Enabled = True
        ComboPaytype1.SelectedIndex = 0
        ComboPaytype2.SelectedIndex = 0
        TxtUsecount.Text = ""
        TxtPaymoney.Value = 0
        ' When mySetTax is "3", the second tax entry is selected; otherwise the first is.
        ' ShowAcccode maps a stored "Y" to index 0 and "N" to index 1.
        If mySetTax = "3" Then
            ComboTaxcalc.SelectedIndex = 1
        Else
            ComboTaxcalc.SelectedIndex = 0
        End If

        LbOldacccode.Text = "Empty"
        LabelPaytype.Text = ""
        TxtAcccode.Focus()
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    ''' <summary>
    ''' ChkMode reads the mode from the caption. ClearText sets Add and ShowAcccode sets Edit, so a
    ''' loaded row is updated and anything else is inserted.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If

        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If

    End Sub
    ''' <summary>
    ''' Inserts a new row after three checks inside one transaction: the code must not exist yet,
    ''' and a paytype other than 10 or 20 must not already be used by another row.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If

        If Trim(TxtAcccode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If (MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlstr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The duplicate checks and the insert share a ReadCommitted transaction on the same
            ' connection, so each command must be given myTr.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mSqlstr = "Select * From Acccode Where Acccode = '" & SqlText(TxtAcccode.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()

            ' Exit Sub inside the Try still runs the Finally close. No commit happens, so nothing
            ' is written.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' Index 0 of ComboAcctype corresponds to Acctype "1", as ShowAcccode shows. The
            ' paytype is the first two characters of the visible paytype list's text, and it is
            ' compared numerically. If that text does not start with digits, the conversion throws
            ' and the Catch reports it.
            If ComboAcctype.SelectedIndex = 0 Then
                If Mid(ComboPaytype1.Text, 1, 2) <> 10 Then
                    ' For example, text starting "12" is looked up, and any existing row with
                    ' Paytype '12' blocks the add with mDupMsg2. A prefix of "10" skips the
                    ' lookup, so many rows may share paytype 10.
                    mSqlstr = "Select * From Acccode Where Paytype = '" & Mid(ComboPaytype1.Text, 1, 2) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    End If

                End If

                mySqldr.Close()
            Else
                If Mid(ComboPaytype2.Text, 1, 2) <> 20 Then
                    mSqlstr = "Select * From Acccode Where Paytype = '" & Mid(ComboPaytype2.Text, 1, 2) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mySqldr.Close()
            End If


            ' Acctype, Paytype and Taxcalc are stored as leading characters of the combo texts:
            ' one, two and one characters. Usecount and Paymoney are written as quoted text.
            mSqlstr = " Insert into Acccode (Acccode,Accdes,Acctype,Paytype,Usecount,Paymoney,Taxcalc)"
            mSqlstr &= " Values ('" & SqlText(TxtAcccode.Text) & "' ,"
            mSqlstr &= " '" & SqlText(TxtAccdes.Text) & "' ,"
            mSqlstr &= " '" & Mid(ComboAcctype.Text, 1, 1) & "',"

            ' The first character of the account type decides which paytype list supplies the
            ' value, matching the list that ComboAcctype_SelectedIndexChanged made visible.
            If Mid(ComboAcctype.Text, 1, 1) = 1 Then
                mSqlstr &= " '" & Mid(ComboPaytype1.Text, 1, 2) & "', "
            Else
                mSqlstr &= " '" & Mid(ComboPaytype2.Text, 1, 2) & "', "
            End If
            mSqlstr &= " '" & SqlText(TxtUsecount.Text) & "', "
            mSqlstr &= " '" & TxtPaymoney.Value & "', "
            mSqlstr &= " '" & Mid(ComboTaxcalc.Text, 1, 1) & "' )"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()

            myConn.Close()

            ' With myClearText "Y", the form is reset after a save. Otherwise the entered values
            ' stay on screen and the caption stays in Add mode.
            If myClearText = "Y" Then
                Call ClearText()
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback has its own Try because the failure may have come before the transaction
            ' began or after it finished, and any error it raises is ignored.
            Try
                myTr.Rollback()
            Catch
            End Try

            Exit Sub
        Finally
            myConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Updates the row whose key was loaded into LbOldacccode. Because Acccode itself is also set,
    ''' the key can be renamed: for a row loaded as 1001 and retyped as 1002, this writes
    ''' Acccode='1002' Where Acccode='1001'.
    ''' </summary>
    Private Sub EditData()
        If mCanedit = "N" Then
            Exit Sub
        End If
        If Trim(TxtAcccode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If (MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select


        Dim mSqlstr As String = ""
        Dim mRetry As Integer = 0

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSqlstr = " Update Acccode Set "
            mSqlstr &= " Acccode = '" & SqlText(TxtAcccode.Text) & "', "
            mSqlstr &= " Accdes = '" & SqlText(TxtAccdes.Text) & "', "
            mSqlstr &= " Acctype = '" & Mid(ComboAcctype.Text, 1, 1) & "',"

            If Mid(ComboAcctype.Text, 1, 1) = 1 Then
                mSqlstr &= " Paytype = '" & Mid(ComboPaytype1.Text, 1, 2) & "', "
            Else
                mSqlstr &= " Paytype = '" & Mid(ComboPaytype2.Text, 1, 2) & "', "
            End If

            mSqlstr &= " Usecount = '" & SqlText(TxtUsecount.Text) & "',"
            mSqlstr &= " Paymoney = '" & TxtPaymoney.Value & "',"
            mSqlstr &= " Taxcalc = '" & Mid(ComboTaxcalc.Text, 1, 1) & "' "

            ' When no row has been loaded, LbOldacccode holds "Empty", so the update touches only
            ' a row whose code is literally that text.
            mSqlstr &= "Where Acccode='" & SqlText(LbOldacccode.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()

            Me.LbOldacccode.Text = "Empty"

            If myClearText = "Y" Then
                Call ClearText()
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try

            ' Leaving from Catch still runs the Finally block below.
            Exit Sub
        Finally
            ' While mRetry is 0, the caption returns to Add mode after every edit attempt, whether
            ' it succeeded or failed.
            If mRetry = 1 Then
                Me.Text = SetMode(mFormtext, "Edit")
                mRetry = 0
            Else
                Me.Text = SetMode(mFormtext, "Add")
            End If
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    ''' <summary>
    ''' Deletion is checked twice. The paytype shown for the loaded row must be 10 or 20 before
    ''' confirmation is asked. Then the stored Paytype is read again inside the transaction, so the
    ''' current database value has the last word.
    ''' </summary>
    Private Sub DeleteData()

        If mCandelete = "N" Then
            Exit Sub
        End If
        If Trim(TxtAcccode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim mDeleteno As String = "N"
        ' LabelPaytype is filled only by ShowAcccode. For a loaded row with paytype 13, for
        ' example, the user gets mNoDeleteMsg without being asked to confirm.
        If Trim(LabelPaytype.Text) = "10" Then
            mDeleteno = "Y"
        End If
        If Trim(LabelPaytype.Text) = "20" Then
            mDeleteno = "Y"
        End If

        If mDeleteno = "N" Then
            MessageBox.Show(mNoDeleteMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If (MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No) Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlstr As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSqlstr = "Select * From Acccode Where Acccode = '" & SqlText(TxtAcccode.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With
            mySqldr.Read()

            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            ' Trim accepts values padded with spaces, such as "10 ", when comparing against the
            ' two deletable codes.
            If Trim(mySqldr.Item("Paytype").ToString) <> "10" And Trim(mySqldr.Item("Paytype").ToString) <> "20" Then
                MessageBox.Show(mNoDeleteMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            mySqldr.Close()

            mSqlstr = "Delete From Acccode "
            mSqlstr &= "Where Acccode='" & SqlText(TxtAcccode.Text) & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()

            ' The form is reset after every successful delete, regardless of myClearText.
            Call ClearText()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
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
    ''' Leaving the code box loads the matching row and switches to Edit mode. When no row matches,
    ''' the mode, the fields and LbOldacccode are left as they were, so retyping the code of a
    ''' loaded row and saving renames that row.
    ''' </summary>
    Private Sub TxtAcccode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAcccode.Leave
        If Me.TxtAcccode.Text.Length > 0 Then
            Call ShowAcccode(TxtAcccode.Text)
        End If
    End Sub
    ''' <summary>
    ''' The seek dialog returns its choice through the shared myFormParameterStrA, and a blank value
    ''' means nothing was chosen.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        Dim frm = New Frm_seekacccode()

        frm.Location = New Point(myScreenX, myScreenY)
        frm.LbChktype.Text = ""
        frm.ShowDialog(Me)

        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowAcccode(myFormParameterStrA)
        End If

    End Sub
    ''' <summary>
    ''' Loads one row into the controls and switches the caption to Edit mode. An unknown code
    ''' changes nothing.
    ''' </summary>
    Private Sub ShowAcccode(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSqlstr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * From Acccode Where Acccode='" & SqlText(SeekCode) & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                TxtAcccode.Text = mySqldr.Item("Acccode")
                ' The loaded key is remembered in LbOldacccode for the WHERE clause in EditData,
                ' and LabelPaytype holds the paytype that DeleteData checks first.
                LbOldacccode.Text = mySqldr.Item("Acccode")
                TxtAccdes.Text = mySqldr.Item("Accdes")
                LabelPaytype.Text = mySqldr.Item("Paytype")

                ' Setting ComboAcctype's index can fire its change handler, which resets the
                ' paytype list to index 0, so the paytype index has to be chosen after it.
                ' Paytypes 10 to 16 map to indexes 0 to 6 of the first list. The account type
                ' stays changeable only for the base paytype 10.
                If mySqldr.Item("Acctype") = "1" Then
                    ComboAcctype.SelectedIndex = 0
                    ComboAcctype.Enabled = True
                    If mySqldr.Item("Paytype") = "10" Then
                        ComboPaytype1.SelectedIndex = 0
                    ElseIf mySqldr.Item("Paytype") = "11" Then
                        ComboPaytype1.SelectedIndex = 1
                        ComboAcctype.Enabled = False
                    ElseIf mySqldr.Item("Paytype") = "12" Then
                        ComboPaytype1.SelectedIndex = 2
                        ComboAcctype.Enabled = False
                    ElseIf mySqldr.Item("Paytype") = "13" Then
                        ComboPaytype1.SelectedIndex = 3
                        ComboAcctype.Enabled = False
                    ElseIf mySqldr.Item("Paytype") = "14" Then
                        ComboPaytype1.SelectedIndex = 4
                        ComboAcctype.Enabled = False
                    ElseIf mySqldr.Item("Paytype") = "15" Then
                        ComboPaytype1.SelectedIndex = 5
                        ComboAcctype.Enabled = False
                    ElseIf mySqldr.Item("Paytype") = "16" Then
                        ComboPaytype1.SelectedIndex = 6
                        ComboAcctype.Enabled = False
                    End If
                Else
                    ' Acctype "2" uses the second list: paytypes 20 to 23 map to indexes 0 to 3,
                    ' and only 20 leaves the account type changeable. Any other Acctype leaves
                    ' both combo boxes as they were.
                    If mySqldr.Item("Acctype") = "2" Then
                        ComboAcctype.SelectedIndex = 1
                        If mySqldr.Item("Paytype") = "20" Then
                            ComboPaytype2.SelectedIndex = 0
                            ComboAcctype.Enabled = True
                        ElseIf mySqldr.Item("Paytype") = "21" Then
                            ComboPaytype2.SelectedIndex = 1
                            ComboAcctype.Enabled = False
                        ElseIf mySqldr.Item("Paytype") = "22" Then
                            ComboPaytype2.SelectedIndex = 2
                            ComboAcctype.Enabled = False
                        ElseIf mySqldr.Item("Paytype") = "23" Then
                            ComboPaytype2.SelectedIndex = 3
                            ComboAcctype.Enabled = False

                        End If
                    End If

                End If
                ' These columns are assigned without a null check. A database NULL raises a cast
                ' error that the Catch reports, leaving the fields partly filled.
                TxtUsecount.Text = mySqldr.Item("Usecount")
                TxtPaymoney.Value = mySqldr.Item("Paymoney")
                ' A Taxcalc value other than "Y" or "N" leaves the current selection unchanged.
                If mySqldr.Item("Taxcalc").ToString = "Y" Then
                    ComboTaxcalc.SelectedIndex = 0
                ElseIf mySqldr.Item("Taxcalc").ToString = "N" Then
                    ComboTaxcalc.SelectedIndex = 1
                End If

            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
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
    ''' "P" previews the report and any other value opens the report designer, each guarded by its
    ''' own permission. All rows, ordered by code, go into a DataSet table named Acccode, which the
    ''' report template Rep_acccode.mrt in myReportPath uses as its data.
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
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mFilename As String = myReportPath & "\Rep_acccode.mrt"

        Dim mSqlstr As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * From Acccode Order By Acccode"
            ' The data adapter is built for the same provider as the connection, and it uses the
            ' already open myConn.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlstr, myConn)
            End Select

            Dim ds As New DataSet

            myAdapter.Fill(ds, "Acccode")

            ' Only the preview stops on an empty table; the designer still opens so the layout can
            ' be edited without data.
            If mChkprintdata = "P" Then
                If ds.Tables("Acccode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

            mReport.Load(mFilename)
            mReport.Compile()

            ' Company name and printing user are passed as report variables after the template has
            ' been compiled.
            mReport("Companyname") = myCompanyName
            mReport("Printname") = myUserName

            mReport.RegData(ds)

            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Shows the paytype list that matches the account type and hides the other. The visible list
    ''' is locked at index 0, so a record created through the form always gets that list's first
    ''' entry, which ShowAcccode maps to paytype 10 or 20. Other paytypes appear only on rows that
    ''' are loaded.
    ''' </summary>
    Private Sub ComboAcctype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAcctype.SelectedIndexChanged
        If ComboAcctype.SelectedIndex = 0 Then
            ComboPaytype1.Visible = True
            ComboPaytype2.Visible = False
            ComboPaytype1.Enabled = False
            ComboPaytype1.SelectedIndex = 0
        Else
            ComboPaytype2.Visible = True
            ComboPaytype1.Visible = False
            ComboPaytype2.Enabled = False
            ComboPaytype2.SelectedIndex = 0
        End If
    End Sub

End Class
