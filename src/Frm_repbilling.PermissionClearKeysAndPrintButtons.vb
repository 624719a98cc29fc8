' Reads the current user's permission row for this form, then drives the billing report form's
' toolbar and keyboard behaviour. CleckPermission picks a provider from myDatabasetype, queries
' Permission by user code and form name, stores the flags in mCanopen, mCanprint and mCandesign,
' and disables buttons or closes the form. ClearText resets the criteria controls to a date-range
' layout. The keyboard handler turns navigation keys into Tab moves and function keys into clear,
' print, design, close and mode-switch actions. F5 and F6 read the flags set by CleckPermission,
' so that method must run first for them to take effect.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repbilling
    Inherits System.Windows.Forms.Form

    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim myStr As String = ""
        Dim myFormname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim myParamA As String = "@Usercode"
            Dim myParamB As String = "@Formname"
            ' OleDb binds "?" placeholders by position, so the parameters must be added in query
            ' order, Usercode then Formname; the names matter only to the named providers.
            If myDatabasetype = 0 Then
                myParamA = "?"
                myParamB = "?"
            End If
            myStr = "Select * From Permission Where Usercode=" & myParamA & " "
            myStr = myStr & "And Formname=" & myParamB
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                ' The parameter is held as Object and set late-bound, so the same code works with
                ' whichever provider's command was created above.
                Dim myParam As Object = .CreateParameter()
                myParam.ParameterName = "@Usercode"
                myParam.Value = myUserCode
                .Parameters.Add(myParam)
                myParam = .CreateParameter()
                myParam.ParameterName = "@Formname"
                myParam.Value = myFormname
                .Parameters.Add(myParam)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used; with no row, the flags keep their previous
            ' values and nothing is disabled.
            mySqldr.Read()

            If mySqldr.HasRows = True Then

                ' Only the exact value "N" denies a right, so any other value, including an empty
                ' one, grants it.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Closing the form here does not skip the connection close that follows.
                If mCanopen = "N" Then Me.Close()
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()

        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()

    End Sub
    Private Sub ClearText()
        LbDays.Visible = True
        LbEndday.Visible = True
        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False
        LbTaxtype.Visible = False
        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False
        LbBeginar.Visible = False
        LbEndar.Visible = False
        TxtDays.DateTime = Date.Now
        TxtDays.Visible = True
        TxtEndday.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False
        TxtEnd.Text = ""
        TxtEnd.Visible = False
        ' The year is shown in the Buddhist Era: 2024 + 543 gives 2567, while a clock already
        ' reporting 2567 is used unchanged.
        If Date.Now.Year < 2500 Then
            TxtYear.Text = Date.Now.Year + 543
        Else
            TxtYear.Text = Date.Now.Year
        End If
        TxtYear.Visible = False
        ComboMonth.Visible = False
        ComboTaxtype.Visible = False
        ' Month 1 to 12 maps to list index 0 to 11.
        ComboMonth.SelectedIndex = Date.Now.Month - 1
        ' The tax setting is one-based, so a setting of 1 selects the first item.
        ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        RadioButton1.Checked = True

    End Sub

    Private Sub Frm_repbilling_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward; Up sends Shift+Tab to move back.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()

        ElseIf e.KeyCode = Keys.F5 Then
            ' The shortcut keys check the flags themselves, because disabling the toolbar buttons
            ' does not block a key press.
            If mCanprint <> "N" Then Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            If mCandesign <> "N" Then Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The form name is passed through the shared myFormParameterStrA for the language
            ' dialog to read.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim Frm_language As New Frm_language
                Frm_language.Location = New Point(129, 101)
                Frm_language.ShowDialog()
            End If

        End If
    End Sub

    Private Sub Frm_repbilling_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Marks Enter as handled so the key already turned into a Tab in KeyDown is not also
        ' passed on as a character.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call PrintData("D")
    End Sub

End Class
