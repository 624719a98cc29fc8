' Gates this report form's print and design toolbar buttons by a per-user permission row, resets
' the criteria controls to a default layout, and maps keys onto the same actions. CleckPermission
' picks the database provider from myDatabasetype, looks up the Permission row for the current
' user code and this form's name, and disables buttons whose flag is "N". ClearText shows only the
' card-status and date controls and fills dates, month and year from the current clock. Toolbar
' clicks and shortcut keys both lead to ClearText or PrintData("P" or "D"), and F5 and F6 obey the
' enabled state that CleckPermission sets.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Management
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Report.Print
Imports MySql.Data.MySqlClient
Partial Public Class Frm_reparcardremain
    Inherits System.Windows.Forms.Form

#Region "Member Variable"
#End Region

    Private Sub CleckPermission()
        '----ตรวจสอบสิทธิผู้ใช้---/
        Select Case myDatabasetype
            ' Case 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves the shared
            ' connection and command fields as they already were.
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStrSql As String = ""
        Dim mFormName As String = Me.Name
        Dim mUserParam As String = "@Usercode"
        Dim mFormParam As String = "@Formname"
        Dim mParam As Object
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" markers by position, not by name, so the user code parameter must be
            ' added before the form name to match the SQL order.
            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            End If
            mStrSql = "Select * From Permission Where Usercode=" & mUserParam & " "
            mStrSql &= "And Formname=" & mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                mParam = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                mParam.Value = myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = mFormName
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read; with no row, every button keeps its current
            ' enabled state.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Flags are upper-cased, so "n" also disables; any value other than "N" leaves the
                ' button unchanged.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' A Canopen of "N" disables both buttons whatever the print and design flags say.
                If mCanopen = "N" Then
                    ToolStripPrint.Enabled = False
                    ToolStripDesign.Enabled = False
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any failure the message is shown and the buttons keep their previous state.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        LbCardstatus.Visible = True
        LbDays.Visible = True
        LbEndday.Visible = True

        LbRoombegin.Visible = False
        LbRoomend.Visible = False
        LbMonth.Visible = False
        LbYear.Visible = False
        LbBegincard.Visible = False
        LbEndcard.Visible = False

        LbCondition.Visible = False

        LbAcccode.Visible = False
        LbEndacccode.Visible = False
        LbBegingroup.Visible = False
        LbEndgroup.Visible = False

        TxtDays.DateTime = Date.Now
        TxtDays.Visible = True
        TxtEndday.DateTime = Date.Now
        TxtEndday.Visible = True
        TxtBegin.Text = ""
        TxtBegin.Visible = False

        TxtEnd.Text = ""
        TxtEnd.Visible = False

        Dim mYear As Integer = Date.Now.Year
        TxtYear.Text = mYear
        ' Thai mode shows the Buddhist-era year by adding 543, so 2024 becomes 2567; the
        ' below-2500 check keeps a year that is already Buddhist era from being shifted twice.
        If myLanguage = "TH" Then
            If mYear < 2500 Then TxtYear.Text = mYear + 543
        End If
        TxtYear.Visible = False
        TxtCondition.Value = 0
        TxtCondition.Visible = False

        ComboCardstatus.Visible = True
        ComboCardstatus.Enabled = True
        ComboMonth.Visible = False
        ' Month returns 1 to 12, so March gives index 2.
        ComboMonth.SelectedIndex = Month(Date.Now) - 1
        ComboCondition.Visible = False
        ComboCardstatus.SelectedIndex = 1

        ComboMonthacc.Visible = False
        ComboMonthacc.SelectedIndex = 0
        BtnSeekbegin.Visible = False
        BtnSeekend.Visible = False

        ProgressBar.Visible = False
        ProgressBar.Value = 0
        RadioButton01.Checked = True
    End Sub

    Private Sub Frm_reparcardremain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down both move focus forward like Tab, and Up sends Shift+Tab, so fields can
        ' be walked from the keyboard.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F4 Then ClearText()
            ' The Enabled checks stop the F5 and F6 shortcuts from getting round a permission that
            ' disabled the buttons.
            If e.KeyCode = Keys.F5 AndAlso ToolStripPrint.Enabled Then PrintData("P")
            If e.KeyCode = Keys.F6 AndAlso ToolStripDesign.Enabled Then PrintData("D")
            If e.KeyCode = Keys.F9 Then Me.Close()
            If e.KeyCode = Keys.F12 Then Text = SwitchMode(Text)
            ' Ctrl+L opens the language dialog for this form, passing the form name through the
            ' shared myFormParameterStrA, except when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim myForm = New Frm_language
                    myForm.Location = New Point(129, 101)
                    myForm.ShowDialog()
                End If
            End If
        End If
    End Sub

    Private Sub Frm_reparcardremain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled, because KeyDown has already turned Enter into a
        ' Tab.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
