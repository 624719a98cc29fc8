' Prepares the payment form on load and handles its keyboard shortcuts. Load runs in a fixed
' order: it passes the controls to CreateLanguageFileWithGrid, applies captions and messages from
' the form's language file, checks the user's rights in the Permission table, then clears the
' entry fields. Because of this order, mErrorMsg is already loaded when a permission error is
' shown. The key handlers call the same save, delete, clear and print routines used by the
' toolbar.
Imports System.IO
Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

    Private Sub Frm_pay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ' Captured after SetLanguage, so any caption change made while reading the language file
        ' is included.
        mFormtext = Me.Text
        Call CleckPermission()
        Call ClearText()
    End Sub

    Private Sub SetLanguage()
        ' For this form the path is the startup folder plus \Language\Frm_pay.ns. If the file is
        ' missing, the designer texts and the message fields stay unchanged.
        Dim mMsgstr As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim msr As StreamReader
        Dim mLine As String
        Dim mMsgArray() As String
        Dim mLang As String

        If File.Exists(mMsgstr) = False Then Exit Sub

        msr = File.OpenText(mMsgstr)
        Try
            ' The combos are emptied first, so entries added while the file is read do not pile up
            ' on the designer lists.
            ComboTaxtype.Items.Clear()
            ComboSaletype.Items.Clear()
            ComboDoctype.Items.Clear()

            mLine = msr.ReadLine

            Do While (mLine Is Nothing) = False
                ' Each line is comma-separated, and only field 0, the tag, is trimmed. A line such
                ' as MSG,ERR,... sets mErrorMsg, but field 1 must match exactly. Unknown tags or
                ' codes are skipped.
                mMsgArray = Split(mLine, ",")

                mLang = Trim(mMsgArray(0))
                If mLang = "LAB" Or mLang = "BTN" Or mLang = "CHB" Or mLang = "TOT" Or mLang = "GRB" Or mLang = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mMsgArray)
                End If

                If mLang = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mMsgArray)
                End If

                If mLang = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mMsgArray)
                End If

                If mLang = "FRM" Then Call ShowLangForm(Me, mMsgArray)

                If mLang = "TST" Or mLang = "TSP" Then Call ShowLangToolStrip(Me, mMsgArray)
                If mLang = "GRD" Then Call ShowLangGrid(Me, GridView, mMsgArray)

                If mLang = "MSG" Then
                    If mMsgArray(1) = "ADD" Then mAddMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "EDT" Then mEditMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "WAN" Then mWarningMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "CLP" Then mDeletePicture = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "DUP" Then mDupMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "ERR" Then mErrorMsg = ShowLangMSG(mMsgArray(1), mMsgArray)
                    If mMsgArray(1) = "TXT" Then mPartpay = ShowLangMSG(mMsgArray(1), mMsgArray)
                End If

                mLine = msr.ReadLine
                ' Reading stops at the first blank or whitespace-only line. At end of file
                ' ReadLine gives Nothing, and Trim returns an empty string for it, so the loop
                ' ends there too.
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            msr.Close()
        Finally
            ' Runs even if one of the ShowLang helpers throws, so the file handle is released.
            If Not msr Is Nothing Then msr.Dispose()
        End Try
    End Sub
    Private Sub CleckPermission()

        ' 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL. Any other value creates no
        ' new connection or command.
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
        Dim mSql As String = ""
        Dim mForm As String
        mForm = Me.Name
        Dim mUserMark As String = "@Usercode"
        Dim mFormMark As String = "@Formname"
        Dim mParam As Object

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb ignores parameter names and binds "?" markers by position, so Usercode must be
            ' added before Formname.
            If myDatabasetype = 0 Then
                mUserMark = "?"
                mFormMark = "?"
            End If
            mSql = "Select * From Permission Where Usercode=" & mUserMark & " "
            mSql = mSql & "And Formname=" & mFormMark
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mParam = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mForm
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first matching row is used. If the user has no row for this form, the
            ' permission fields and toolbar buttons are left as they were.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Values are uppercased, so "n" also counts. Save is disabled only when both
                ' adding and editing are denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False

                ' Closing here happens during Load, so the form shuts before the user can work in
                ' it.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            ' The message text loaded from the MSG,ERR line is placed in front of the exception
            ' text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub Frm_pay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward by sending Tab, and Up moves it back by sending
        ' Shift+Tab.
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
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim mFrmLanguage As New Frm_language
            mFrmLanguage.Location = New Point(myScreenX, myScreenY)
            mFrmLanguage.ShowDialog()
        End If
    End Sub

    Private Sub Frm_pay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character is marked handled
        ' here and not passed on to the focused control.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
End Class
