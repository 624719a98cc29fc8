' Loads the current user's permissions for this form, turns keyboard shortcuts into form actions,
' and clears or saves the person record. CleckPermission opens a new connection of the type
' selected by myDatabasetype and reads one Permission row. It stores the upper-cased flags that
' KeyDown and SaveData later compare against "N". The window title holds the mode: ClearText sets
' it to add mode, and SaveData reads it to choose between adding and editing.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values 0, 1 and 2 pick OleDb, SQL Server and MySQL objects. Any flag other than "N",
    ''' including an empty value, leaves its button enabled.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mStrcmd As String = ""
        Dim mFormname As String = Me.Name
        Dim mParamUser As String = "@Usercode"
        Dim mParamForm As String = "@Formname"
        ' OleDb binds "?" placeholders by position, so the parameters below must be added in the
        ' same order as Usercode and Formname appear in the SQL.
        If myDatabasetype = 0 Then
            mParamUser = "?"
            mParamForm = "?"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mStrcmd = "Select * From Permission Where Usercode=" & mParamUser & " "
            mStrcmd = mStrcmd & "And Formname=" & mParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrcmd
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If no row matches, HasRows is False, so the
            ' flags keep their earlier values and no button changes.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both add and edit are denied, because SaveData does
                ' both. For example, Canadd "N" with Canedit "Y" keeps Save enabled for editing.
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
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' After an error the message is shown and neither the flags nor the buttons are
            ' updated.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down send Tab and Up sends Shift+Tab, so focus moves through the controls in tab
    ''' order. The function keys match the toolbar actions.
    ''' </summary>
    Private Sub Frm_personcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then 'Saving
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then 'Delete
            ' The flags are checked again here because a disabled toolbar button does not block
            ' its shortcut key.
            If mCandelete <> "N" Then DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then 'Clear
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then 'Print
            If mCanprint <> "N" Then PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then  'Design
            If mCandesign <> "N" Then PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then  'Close    
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim MyForm As New Frm_language()
            MyForm.Location = New Point(myScreenX, myScreenY)
            MyForm.ShowDialog()
        End If
    End Sub

    Private Sub Frm_personcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking Enter as handled keeps its character from reaching the focused control after
        ' KeyDown has already sent Tab.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the title into add mode, empties every field and the picture path, and selects the
    ''' first user-type entry. Focus then goes to the code box, where the next entry starts.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' The image is disposed before it is detached, so its resources are released right away.
        If Personpicture.Image IsNot Nothing Then
            Personpicture.Image.Dispose()
            Personpicture.Image = Nothing
        End If
        TxtPersoncode.Text = ""
        TxtPersontitle.Text = ""
        TxtPersonname.Text = ""
        TxtPersonnickname.Text = ""
        TxtPersonidcard.Text = ""
        TxtDepart.Text = ""
        TxtPositions.Text = ""
        TxtPersonaddr1.Text = ""
        TxtPersonaddr2.Text = ""
        TxtPersontel.Text = ""
        TxtPersonfax.Text = ""
        TxtPersonmail.Text = ""
        TxtPersonwebsite.Text = ""
        ComboPrguser.SelectedIndex = 0
        TxtPassword.Text = ""
        TxtComments.Text = ""
        mPathfile = ""
        If Personpicture.Image IsNot Nothing Then
            Personpicture.Image.Dispose()
            Personpicture.Image = Nothing
        End If
        TxtPersoncode.Focus()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Returns early when both add and edit are denied. When ChkMode reads "A" from the title a new
    ''' record is added; any other result edits the current record.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
