''' <summary>
''' Loads translated captions from a per-form language file, checks the current user's permission
''' row, and then fills the controls from the Company table. Saving from the toolbar or with F2 asks
''' for confirmation and writes every control back in one parameterized UPDATE inside a transaction.
''' After the commit it copies the same values into shared globals, recolors the main ribbon and
''' closes the form. Each database step builds a new connection and command for the provider chosen
''' by myDatabasetype, in the shared myConn, myCmd, mySqldr and myTr. Parameters pile up on myCmd,
''' so each step creates its command before calling AddParam.
''' </summary>
Public Class Frm_company
    ''' <summary>
    ''' mCanopen and mCanadd start as "Y" and change only when CleckPermission finds a permission
    ''' row, so a missing row or a failed query leaves the form fully usable.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Default message texts, replaced when the language file has MSG lines with ADD or ERR in the
    ''' second field.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' Set False at the start of AddData and True only after the commit succeeds; SaveData reads it
    ''' to decide whether to close.
    ''' </summary>
    Dim mSaved As Boolean = False

    ''' <summary>
    ''' Captions are applied before the permission check, so mFormtext holds the translated title;
    ''' if opening is denied, ShowCompany never runs.
    ''' </summary>
    Private Sub Frm_company_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        myModule.CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Text
        CleckPermission()
        If mCanopen = "N" Then
            Me.Close()
            Exit Sub
        End If
        ShowCompany()
    End Sub

    Private Sub SetLanguage()
        ' Path is the startup folder, then Language, then the form's Name with ".ns"; without that
        ' file, captions and combo items keep their designer values.
        Dim LanguageFileName As String = Application.StartupPath + "\Language\" & Name & ".ns"
        Dim Msgtext As String
        Dim MySelectAry() As String
        Dim MyObjectType As String

        If System.IO.File.Exists(LanguageFileName) = False Then
            Exit Sub
        End If
        ' The combo lists are emptied only when the file exists, so CMB lines can refill them with
        ' translated items.
        Call ComboSettax.Items.Clear()
        Call ComboRunningdoc.Items.Clear()
        Call ComboRunningdigit.Items.Clear()
        Call ComboCleartext.Items.Clear()
        Call ComboSeekauto.Items.Clear()
        Call ComboFormcolor.Items.Clear()
        Using MyReader As System.IO.StreamReader = System.IO.File.OpenText(LanguageFileName)
            Msgtext = MyReader.ReadLine()
            Do While Not Msgtext Is Nothing
                ' Each line is comma-separated, and the first field selects the handler; for
                ' example a line whose fields begin "MSG" and "ADD" replaces mAddMsg.
                MySelectAry = Split(Msgtext, ",")
                MyObjectType = Trim(MySelectAry(0))
                If MyObjectType = "LAB" Or MyObjectType = "BTN" Or MyObjectType = "CHB" Or _
                   MyObjectType = "TOT" Or MyObjectType = "GRB" Or MyObjectType = "TAB" Then
                    Call myModule.ShowLangText(Me, TabControl, ToolTip, MySelectAry)
                End If
                If MyObjectType = "RBT" Then 'Radio Button
                    Call myModule.ShowLangRadio(Me, TabControl, MySelectAry)
                End If
                If MyObjectType = "CMB" Then 'Combo Box
                    Call myModule.ShowLangCombo(Me, TabControl, MySelectAry)
                End If
                If MyObjectType = "FRM" Then
                    Call myModule.ShowLangForm(Me, MySelectAry)
                End If
                If MyObjectType = "TST" Or MyObjectType = "TSP" Then 'ToolStrip
                    Call myModule.ShowLangToolStrip(Me, MySelectAry)
                End If
                If MyObjectType = "MSG" Then
                    If MySelectAry(1) = "ADD" Then
                        mAddMsg = myModule.ShowLangMSG(MySelectAry(1), MySelectAry)
                    End If
                    If MySelectAry(1) = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(MySelectAry(1), MySelectAry)
                    End If
                End If
                ' Reading stops at the first blank line or at the end of the file, because VB Trim
                ' turns the Nothing from ReadLine into an empty string.
                Msgtext = MyReader.ReadLine()
                If Trim(Msgtext).Length = 0 Then
                    Exit Do
                End If
            Loop
            MyReader.Close()
        End Using
    End Sub

    Private Function ParamMark(ByVal Index As Integer) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@p" & Index
    End Function

    Private Sub AddParam(ByVal Index As Integer, ByVal Value As Object)
        Dim Param As Object = myCmd.CreateParameter()
        Param.ParameterName = "@p" & Index
        Param.Value = Value
        myCmd.Parameters.Add(Param)
    End Sub

    Private Sub CleckPermission()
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

        Dim Sqlstr As String = ""
        Dim FormName As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Looks up the row for the logged-in user code and this form's Name.
            Sqlstr = "Select * From Permission Where Usercode=" & ParamMark(1) & " "
            Sqlstr = Sqlstr & "And Formname=" & ParamMark(2)
            AddParam(1, myUserCode)
            AddParam(2, FormName)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is tested; with no row, both permission flags keep
            ' their defaults.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Only an upper-cased "N" denies; any other stored value, including empty, allows.
                mCanopen = mySqldr("Canopen").ToString.ToUpper
                mCanadd = mySqldr("Canadd").ToString.ToUpper
                If mCanadd = "N" Then
                    ' Disabling the button does not stop F2, so SaveData and AddData check mCanadd
                    ' again.
                    ToolStripSave.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On error the flags keep whatever values they had, so the form still opens.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ShowCompany()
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

        Dim Sqlstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Only the first row returned is read into the controls.
            Sqlstr = "Select * From Company "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtCompanyname.Text = mySqldr("Companyname")
                TxtCompanyshortname.Text = mySqldr("Companyshortname")
                TxtCompanybranchcode.Text = mySqldr("Companybranchcode")
                TxtCompanyaddr1.Text = mySqldr("Companyaddr1")
                TxtCompanyaddr2.Text = mySqldr("Companyaddr2")
                TxtCompanytel.Text = mySqldr("Companytel")
                TxtCompanyfax.Text = mySqldr("Companyfax")
                TxtCompanymail.Text = mySqldr("Companymail")
                TxtCompanyweb.Text = mySqldr("Companyweb")
                TxtCompanytax.Text = mySqldr("Companytax")
                ' Stored codes are 1-based while SelectedIndex is 0-based: Settax 1 selects index
                ' 0, and Runningdigit is offset by 3, so 5 selects index 2.
                ComboSettax.SelectedIndex = CInt(mySqldr("Settax")) - 1
                TxtTaxrate.Value = mySqldr("Taxrate")
                ComboRunningdoc.Text = mySqldr("Runningdoc")
                ComboRunningdigit.SelectedIndex = CInt(mySqldr("Runningdigit")) - 3
                ComboCleartext.Text = mySqldr("Cleartext")
                ComboSeekauto.Text = mySqldr("Seekauto")
                TxtLogclear.Value = mySqldr("Logclear")
                ' Formcolor 1, 2 and 3 select indexes 0 to 2, matching the ribbon schemes applied
                ' after a save.
                ComboFormcolor.SelectedIndex = CInt(mySqldr("Formcolor")) - 1
                TxtWaterrate.Value = mySqldr("Waterrate")
                TxtElectricrate.Value = mySqldr("Electricrate")
            End If
            mySqldr.Close()
            ' Meter sizes come from globals, not from the Company row, offset by 4: a value of 6
            ' selects index 2. They run even when no Company row exists.
            ComboMaxWatermeter.SelectedIndex = myMaxWatermeter - 4
            ComboMaxElectricmeter.SelectedIndex = myMaxElectricmeter - 4
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down send Tab and Up sends Shift+Tab to move focus; F2 saves, F9 closes, and
    ''' Ctrl+L opens the language editor for this form unless myVersion is "SS", passing the form
    ''' name through myFormParameterStrA.
    ''' </summary>
    Private Sub Frm_company_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim myForm As Frm_language
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                myForm = New Frm_language
                myForm.Location = New Point(myScreenX, myScreenY)
                myForm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_company_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSave_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Checked here as well as in AddData so F2 cannot save when adding is denied.
        If mCanadd = "N" Then Exit Sub
        ' AddData returns normally when the user answers No or the update fails. In both cases
        ' mSaved stays False and the form stays open.
        Call AddData()
        If Not mSaved Then Exit Sub
        ' CreateProgramOption runs only after a committed update, and the form closes afterwards.
        Call CreateProgramOption()
        Me.Close()
    End Sub

    Private Sub AddData()
        Dim Sqlstr As String

        mSaved = False
        If mCanadd = "N" Then Exit Sub
        ' Answering No returns with mSaved still False, so nothing is written and the form stays
        ' open.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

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

        Sqlstr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The transaction is attached to the command below, so the update is committed or
            ' rolled back as one unit.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The UPDATE has no WHERE clause, so the same values go to every row in Company.
            Sqlstr = "Update Company Set "
            Sqlstr = Sqlstr & "Companyname=" & ParamMark(1) & ","
            Sqlstr = Sqlstr & "Companyshortname=" & ParamMark(2) & ","
            Sqlstr = Sqlstr & "Companybranchcode=" & ParamMark(3) & ","
            Sqlstr = Sqlstr & "Companyaddr1=" & ParamMark(4) & ","
            Sqlstr = Sqlstr & "Companyaddr2=" & ParamMark(5) & ","
            Sqlstr = Sqlstr & "Companytel=" & ParamMark(6) & ","
            Sqlstr = Sqlstr & "Companyfax=" & ParamMark(7) & ","
            Sqlstr = Sqlstr & "Companymail=" & ParamMark(8) & ","
            Sqlstr = Sqlstr & "Companyweb=" & ParamMark(9) & ","
            Sqlstr = Sqlstr & "Companytax=" & ParamMark(10) & ","
            Sqlstr = Sqlstr & "Settax=" & ParamMark(11) & ","
            Sqlstr = Sqlstr & "Taxrate=" & ParamMark(12) & ","
            Sqlstr = Sqlstr & "Runningdoc=" & ParamMark(13) & ","
            Sqlstr = Sqlstr & "Runningdigit=" & ParamMark(14) & ","
            Sqlstr = Sqlstr & "Cleartext=" & ParamMark(15) & ","
            Sqlstr = Sqlstr & "Seekauto=" & ParamMark(16) & ","
            Sqlstr = Sqlstr & "Logclear=" & ParamMark(17) & ","
            Sqlstr = Sqlstr & "Formcolor=" & ParamMark(18) & ","
            Sqlstr = Sqlstr & "Waterrate=" & ParamMark(19) & ","
            Sqlstr = Sqlstr & "Electricrate=" & ParamMark(20) & " "
            AddParam(1, TxtCompanyname.Text)
            AddParam(2, TxtCompanyshortname.Text)
            AddParam(3, TxtCompanybranchcode.Text)
            AddParam(4, TxtCompanyaddr1.Text)
            AddParam(5, TxtCompanyaddr2.Text)
            AddParam(6, TxtCompanytel.Text)
            AddParam(7, TxtCompanyfax.Text)
            AddParam(8, TxtCompanymail.Text)
            AddParam(9, TxtCompanyweb.Text)
            AddParam(10, TxtCompanytax.Text)
            ' Settax and Formcolor store only the first character of the combo text, e.g. an item
            ' beginning "2" stores "2"; a non-numeric Runningdigit makes CInt throw, and the catch
            ' then rolls back.
            AddParam(11, Mid(ComboSettax.Text, 1, 1))
            AddParam(12, TxtTaxrate.Value)
            AddParam(13, ComboRunningdoc.Text)
            AddParam(14, CInt(ComboRunningdigit.Text))
            AddParam(15, ComboCleartext.Text)
            AddParam(16, ComboSeekauto.Text)
            AddParam(17, TxtLogclear.Value)
            AddParam(18, Mid(ComboFormcolor.Text, 1, 1))
            AddParam(19, TxtWaterrate.Value)
            AddParam(20, TxtElectricrate.Value)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            mSaved = True
            ' Globals are updated only after the commit, so a failed save leaves them unchanged;
            ' the two meter sizes are taken from their combos but are not written to the database
            ' here.
            myCompanyName = TxtCompanyname.Text
            myCompanySName = TxtCompanyshortname.Text
            myCompanyBranchcode = TxtCompanybranchcode.Text
            myCompanyAddr1 = TxtCompanyaddr1.Text
            myCompanyAddr2 = TxtCompanyaddr2.Text
            myCompanyTel = TxtCompanytel.Text
            myCompanyFax = TxtCompanyfax.Text
            myCompanyMail = TxtCompanymail.Text
            myCompanyWeb = TxtCompanyweb.Text
            myCompanyTax = TxtCompanytax.Text
            mySetTax = Mid(ComboSettax.Text, 1, 1)
            myTaxrate = TxtTaxrate.Value
            myRunDoc = ComboRunningdoc.Text
            myRunDigit = ComboRunningdigit.Text
            myClearText = ComboCleartext.Text
            mySeekauto = ComboSeekauto.Text
            myLogclear = TxtLogclear.Value
            myFormcolor = Mid(ComboFormcolor.Text, 1, 1)
            myWaterrate = TxtWaterrate.Value
            myElectricrate = TxtElectricrate.Value
            myMaxWatermeter = ComboMaxWatermeter.Text
            myMaxElectricmeter = ComboMaxElectricmeter.Text
            myConn.Close()
            ' Formcolor "1", "2" and "3" pick the Black, Silver and Blue ribbon schemes; any other
            ' value leaves the ribbon as it is.
            If myFormcolor = "1" Then Frm_main.MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black
            If myFormcolor = "2" Then Frm_main.MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver
            If myFormcolor = "3" Then Frm_main.MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback has its own empty handler because the failure may come before
            ' BeginTransaction, when myTr is not a live transaction.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path, including after the explicit close on success.
            myConn.Close()
        End Try
    End Sub
End Class
