Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a comma-separated text file named after this form from the Language folder under the
    ''' startup path. The first field of each line is a tag that picks the routine applying that
    ''' line. If the file is missing, every caption and message keeps its design-time value.
    ''' </summary>
    Private Sub SetLanguage()
        Dim LangPath, LineTag As String
        LangPath = Application.StartupPath + "\Language\" + Me.Name + ".ns"
        If Not System.IO.File.Exists(LangPath) Then Exit Sub
        Using objReader As System.IO.StreamReader = System.IO.File.OpenText(LangPath)
            Dim TextLine As String
            TextLine = objReader.ReadLine()
            Do Until TextLine Is Nothing
                Dim TextLineArray As String() = Split(TextLine, ",")
                LineTag = Trim(TextLineArray(0))
                ' These six tags share ShowLangText, which also gets the tab control and tooltip
                ' so it can reach controls beyond the form's own collection.
                If LineTag = "LAB" Or LineTag = "BTN" Or LineTag = "CHB" Or LineTag = "TOT" Or LineTag = "GRB" Or LineTag = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, TextLineArray)
                End If
                If LineTag = "RBT" Then ShowLangRadio(Me, Me.TabControl, TextLineArray)
                If LineTag = "FRM" Then ShowLangForm(Me, TextLineArray)
                If LineTag = "CMB" Then ShowLangCombo(Me, Me.TabControl, TextLineArray)
                If LineTag = "TST" Or LineTag = "TSP" Then ShowLangToolStrip(Me, TextLineArray)
                If LineTag = "MSG" Then
                    ' The second field of an MSG line names which message field gets the text, so
                    ' a key matching none of these lines is read and ignored.
                    If TextLineArray(1) = "ADD" Then mAddMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "EDT" Then mEditMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "DEL" Then mDeleteMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "WAN" Then mWarningMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "CHKD" Then mChkDeposit = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "DUP" Then mDupMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                    If TextLineArray(1) = "ERR" Then mErrorMsg = ShowLangMSG(TextLineArray(1), TextLineArray)
                End If
                TextLine = objReader.ReadLine
                ' A blank or whitespace-only line ends reading, so lines after it are never
                ' applied. At end of file ReadLine returns Nothing, and Trim turns that into an
                ' empty string, so this test also ends the loop there.
                If Trim(TextLine).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Picks the provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), then reads the
    ''' Permission row for the current user and this form. Each flag is upper-cased, and a value of
    ''' "N" disables the matching toolbar button. When no row matches, the flags and buttons keep
    ''' their earlier state.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mySql As String = ""
        Dim mForm As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Single quotes in the user code are doubled, so a code with an apostrophe stays
            ' inside one SQL literal.
            mySql = "Select * From Permission Where Usercode='" & Replace(myUserCode, "'", "''") & "' "
            mySql += "And Formname='" + mForm + "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' HasRows tells whether the query returned any rows at all, whether or not Read moved
            ' to one.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled while either adding or editing is allowed, and is disabled
                ' only when both are "N".
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Without open rights the form closes itself. The connection is closed here and
                ' then again after the If, which closing an already closed connection allows.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg is filled from the MSG ERR line in SetLanguage, so the prefix is the
            ' localized text only if that ran first.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move back. Any
    ''' other key is checked against the function-key shortcuts.
    ''' </summary>
    Private Sub Frm_depositmoney_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then SaveData()
            If e.KeyCode = Keys.F3 Then DeleteData()
            If e.KeyCode = Keys.F4 Then ClearText()
            ' PrintData treats "P" as print preview, and any other value, here "D", opens the
            ' report designer.
            If e.KeyCode = Keys.F5 Then PrintData("P")
            If e.KeyCode = Keys.F6 Then PrintData("D")
            If e.KeyCode = Keys.F9 Then Close()
            If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
            ' Ctrl+L opens the language editor unless myVersion is "SS". The form name is handed
            ' over through the shared myFormParameterStrA.
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim wForm As New Frm_language
                    wForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                    wForm.ShowDialog()
                End If
            End If
        End If
    End Sub

    Private Sub Frm_depositmoney_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is already turned into a Tab in KeyDown. Marking the Return character handled
        ' stops it from also reaching the focused control.
        If e.KeyChar = ChrW(Keys.Return) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form back in add mode for a new deposit. Text boxes are emptied, the date and time
    ''' are set to now, both amounts are set to zero and mChkrundoc is reset to "N".
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtDocno.Text = ""
        TxtDays.DateTime = Date.Now
        TxtTimes.Time = CDate(Timenow())
        TxtRefdoc.Text = ""
        TxtRoomcode.Text = ""
        TxtArcarddoc.Text = ""
        TxtDoccode.Text = ""
        TxtDoctitle.Text = ""
        TxtDocname.Text = ""
        TxtDocaddr1.Text = ""
        TxtDocaddr2.Text = ""
        TxtDoctel.Text = ""
        TxtDocemail.Text = ""
        TxtDocidcard.Text = ""
        TxtDocbranchcode.Text = ""
        TxtRecvdeposit.Value = 0
        TxtPaydeposit.Value = 0
        TxtPart.Text = ""
        TxtComments.Text = ""
        ShowAcccode("16")
        ShowBookcode("")
        ' Focus goes back to the document number, so leaving that box with text in it runs the
        ' ShowDepositmoney lookup.
        TxtDocno.Focus()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Whitespace-only input is skipped, but the untrimmed text is passed on.
        If Trim(TxtDocno.Text).Length > 0 Then ShowDepositmoney(TxtDocno.Text)
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myForm As New Frm_seekdepositmoney
        myForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        myForm.ShowDialog(Me)
        ' The seek form returns the chosen document number in myFormParameterStrA. An empty or
        ' whitespace value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then ShowDepositmoney(myFormParameterStrA)
    End Sub

End Class
