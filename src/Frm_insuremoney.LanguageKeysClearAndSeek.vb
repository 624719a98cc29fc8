' Loads this form's translated captions and messages, checks the user's rights, maps keyboard
' shortcuts, clears the entry fields and loads an existing insurance-money document. SetLanguage
' reads a comma-separated file named after the form and hands each row to a helper chosen by its
' first field. CleckPermission opens a connection for the configured database type, reads the
' user's Permission row for this form, and disables toolbar buttons or closes the form. Both the
' document-number Leave handler and the seek dialog load a record through ShowInsuremoney in "Pay"
' mode, and ClearText returns the form to Add mode.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Management
Imports vb = Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form


    Private Sub SetLanguage()
        ' The path comes from the form's Name, so renaming the form changes which file is read. A
        ' missing file leaves the designer texts and the default message strings unchanged.
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim mReadData As String

        If File.Exists(mFileName) = False Then
            Exit Sub
        End If
        Using sr As StreamReader = File.OpenText(mFileName)
            mReadData = sr.ReadLine
            Do Until mReadData Is Nothing
                ' Data(0) is the row's kind code, such as LAB or MSG. The remaining fields are
                ' passed whole to the helper that handles that kind.
                Dim Data() As String = Split(mReadData, ",")
                Dim chk As String = Trim(Data(0))
                If chk = "LAB" Or chk = "BTN" Or chk = "CHB" _
                Or chk = "TOT" Or chk = "GRB" Or chk = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, Data)
                End If
                If chk = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, Data)
                End If
                If chk = "FRM" Then
                    Call ShowLangForm(Me, Data)
                End If
                If chk = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, Data)
                End If
                If chk = "TST" Or chk = "TSP" Then
                    Call ShowLangToolStrip(Me, Data)
                End If
                If chk = "MSG" Then
                    ' Data(1) picks which message variable receives the text. For example,
                    ' mErrorMsg is later put in front of exception text in CleckPermission.
                    If Data(1) = "ADD" Then mAddMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "EDT" Then mEditMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "DEL" Then mDeleteMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "WAN" Then mWarningMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(Data(1), Data)
                    If Data(1) = "CHKD" Then mChkDeposit = ShowLangMSG(Data(1), Data)
                    If Data(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(Data(1), Data)
                    If Data(1) = "DUP" Then mDupMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(Data(1), Data)
                    If Data(1) = "ERR" Then mErrorMsg = ShowLangMSG(Data(1), Data)
                End If
                mReadData = sr.ReadLine
                ' Trim of Nothing returns an empty string, so this test ends the loop both at end
                ' of file and at the first blank line. Any rows after a blank line are ignored.
                If Trim(mReadData).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub CleckPermission()
        ' A value of 0 uses OleDb, 1 uses SQL Server and 2 uses MySQL. Any other value leaves
        ' myConn and myCmd as they were before the call.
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

        Dim cmdtext As String = ""
        Dim mFormCaption As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mUserParam As String = "@Usercode"
            Dim mFormParam As String = "@Formname"
            ' OleDb binds "?" placeholders by position, not by name. The user parameter must
            ' therefore be added before the form parameter, matching their order in the SQL.
            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            End If
            cmdtext = "Select * From Permission Where Usercode=" & mUserParam & " "
            cmdtext = cmdtext & "And Formname=" & mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdtext
                .Connection = myConn
                .Parameters.Clear()
                ' CreateParameter returns the provider's own parameter type. Holding it late-bound
                ' as Object lets one block of code serve all three providers.
                Dim prmUser As Object = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                ' Appending an empty string turns a Nothing user code into an empty string.
                prmUser.Value = myUserCode & ""
                .Parameters.Add(prmUser)
                Dim prmForm As Object = .CreateParameter()
                prmForm.ParameterName = "@Formname"
                prmForm.Value = mFormCaption
                .Parameters.Add(prmForm)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Only the first matching row is read. If the user has no Permission row, every
            ' toolbar button stays enabled and the form stays open.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' The flags are uppercased, so "n" counts as "N". Save stays enabled if either
                ' adding or editing is allowed.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The error text starts with mErrorMsg, which SetLanguage loaded from the language
            ' file.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_insuremoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus to the next control by simulating Tab, and Up moves back with
        ' Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If
        ' F5 passes "P" and F6 passes "D" to PrintData. F12 toggles the mode shown in the caption
        ' through SwitchMode.
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' Ctrl+L opens the language editor, passing this form's Name through the shared
        ' myFormParameterStrA. It is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Name
                Dim frmlnguage As New Frm_language
                frmlnguage.Location = New Point(myScreenX, myScreenY)
                Call frmlnguage.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_insuremoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' This stops the Enter character from reaching the focused control after KeyDown has
        ' already moved focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' The caption is set from mFormtext in Add mode, and mChkrundoc is reset to "N". The date
        ' and time fields are set to now, and the account code defaults to "15".
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtDocno.Text = ""
        TxtDays.DateTime = Date.Now
        TxtTimes.Time = CDate(Timenow())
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
        TxtPart.Text = ""
        TxtComments.Text = ""
        TxtRecvinsure.Value = Decimal.Zero
        TxtPayinsure.Value = Decimal.Zero
        ShowAcccode("15")
        ShowBookcode("")
        TxtDocno.Focus()
    End Sub

    Private Sub ToolStripExit_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles ToolStripExit.Click
        Me.Close()
    End Sub


    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' A blank document number triggers no lookup, so tabbing through an empty field does not
        ' load a record.
        If Trim(TxtDocno.Text).Length > 0 Then
            ShowInsuremoney(TxtDocno.Text, "Pay")
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim seekiden As New Frm_seekinsuremoney
        seekiden.Location = New Point(myScreenX, myScreenY)
        seekiden.ShowDialog(Me)
        ' Frm_seekinsuremoney hands back the chosen document number through the shared
        ' myFormParameterStrA. A blank value means no record is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowInsuremoney(myFormParameterStrA, "Pay")
        End If
    End Sub


End Class
