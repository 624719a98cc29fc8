' Loads the room-maintenance form's localized captions and messages, applies the current user's
' permissions to the toolbar, maps keyboard shortcuts, and clears or fills the form's fields from
' a Maintainroom record. SetLanguage fills message fields such as mErrorMsg, which the database
' routines later put in front of exception text. CleckPermission and ShowMaintain each rebuild the
' shared myConn and myCmd for the provider chosen by myDatabasetype before they build SQL, because
' AddSqlParameter attaches its parameters to whatever myCmd currently holds. A record is loaded
' when TxtDocno loses focus with text in it, or after the seek dialog hands back a document number
' through myFormParameterStrA.
#Region "Import"
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
#End Region
Partial Public Class Frm_maintainroom
    Inherits Form

#Region "SetLanguage"
    ''' <summary>
    ''' Reads the form's language file line by line, splits each line on commas, and picks a handler
    ''' by the tag in the first field. If the file is missing, the method returns before anything is
    ''' changed, so the two combo boxes keep their existing items.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myLanguageFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(myLanguageFile) = False Then
            Exit Sub
        End If

        ' The combo items are cleared only once the file is known to exist, so they are emptied
        ' just before the language lines are read.
        Me.ComboMaintainstatus.Items.Clear()
        Me.ComboRefbilltype.Items.Clear()


        Using reader As System.IO.StreamReader = System.IO.File.OpenText(myLanguageFile)
            Dim line As String = reader.ReadLine()

            Dim mTag As String
            Do While ((line) IsNot Nothing)
                Dim s2() = Split(line, ",")
                mTag = Trim(s2(0))

                ' LAB, BTN, CHB, TOT, GRB and TAB lines all go to the same text handler. For
                ' example, a line starting "BTN," is split, and its first field "BTN" selects
                ' ShowLangText.
                If mTag = "LAB" Or mTag = "BTN" Or mTag = "CHB" Or mTag = "TOT" Or mTag = "GRB" _
                    Or mTag = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, s2)
                End If
                If mTag = "RBT" Then
                    Call ShowLangRadio(Me, Me.TabControl, s2)
                End If
                If mTag = "FRM" Then
                    Call ShowLangForm(Me, s2)
                End If
                If mTag = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, s2)

                End If
                If mTag = "TST" Or mTag = "TSP" Then
                    Call ShowLangToolStrip(Me, s2)
                End If

                ' For MSG lines the second field chooses which message field is set, for example
                ' "MSG,ERR,..." sets mErrorMsg. Unknown codes are skipped.
                If mTag = "MSG" Then
                    If s2(1) = "ADD" Then mAddMsg = ShowLangMSG(s2(1), s2)
                    If s2(1) = "EDT" Then mEditMsg = ShowLangMSG(s2(1), s2)
                    If s2(1) = "DEL" Then mDeleteMsg = ShowLangMSG(s2(1), s2)
                    If s2(1) = "DUP" Then mDupMsg = ShowLangMSG(s2(1), s2)
                    If s2(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(s2(1), s2)
                    If s2(1) = "ERR" Then mErrorMsg = ShowLangMSG(s2(1), s2)

                End If

                line = reader.ReadLine()

                ' Strings.Trim returns an empty string for Nothing, so this ends the loop both at
                ' end of file and at the first blank line. Any lines after a blank line are never
                ' read.
                If Trim(line).Length = 0 Then Exit Do
            Loop
            reader.Close()
        End Using
    End Sub
#End Region
    ''' <summary>
    ''' Reads the Permission row for the current user code and this form's name, and turns "N" flags
    ''' into disabled toolbar buttons. Values are upper-cased, so "n" counts as "N". If no row
    ''' exists, every button keeps its current state.
    ''' </summary>
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL. Any other value leaves myConn and myCmd as the
        ' previous call left them.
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

        Dim mySql As String = ""
        Dim mformname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each AddSqlParameter call adds its parameter to myCmd in call order. OleDb binds "?"
            ' placeholders by position, so the Usercode and Formname parameters must be added in
            ' the same order as they appear in the text.
            mySql = "Select * From Permission Where Usercode=" & AddSqlParameter("Usercode", myUserCode) & " "
            mySql = mySql & "And Formname=" & AddSqlParameter("Formname", mformname)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With
            ' Only the first matching row is read. HasRows is then checked to see whether any row
            ' came back.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled if the user may either add or edit. It is disabled only when
                ' both flags are "N".
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg comes from a MSG,ERR line in the language file. It is placed in front of
            ' the exception message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, and Up sends Shift+Tab to move back. The
    ''' function keys call the form's save, delete, clear, print and design actions.
    ''' </summary>
    Private Sub Frm_maintainroom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then                 'Save
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then                 'Delete
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then                 'Clear
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then                 'Print
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then                 'Design
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then                 'Exit
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then                ' Change mode
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then    'Language
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim F = New Frm_language()
                F.Location = New System.Drawing.Point(myScreenX, myScreenY)
                F.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_maintainroom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled after KeyDown has already turned it into a Tab, so
        ' the focused control does not also get it as input.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form into Add mode with empty fields. The date and time are set to now, the person
    ''' is set to the logged-in user, and the first item of each combo is selected. Focus returns to
    ''' the document number so the next number typed can be loaded on leave.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        mChkruntax = "N"
        Me.TxtDocno.Text = ""
        Me.TxtDays.DateTime = Date.Now
        Me.TxtTimes.Time = Timenow()
        Me.TxtRoomcode.Text = ""
        Me.TxtArcarddoc.Text = ""
        Me.TxtMaintaindes1.Text = ""
        Me.TxtMaintaindes2.Text = ""
        Me.TxtMaintaindes3.Text = ""
        Me.TxtMaintaindes4.Text = ""
        Me.TxtPersontitle.Text = ""
        Me.TxtPersonname.Text = myUserName
        Me.TxtDayrepair.DateTime = Date.Now
        Me.TxtTechcode.Text = ""
        Me.TxtTechtitle.Text = ""
        Me.TxtTechname.Text = ""
        Me.TxtMaintainby.Text = ""
        Me.TxtPersoncode.Text = myUserCode
        Me.ComboRefbilltype.SelectedIndex = 0
        Me.TxtRefdoc.Text = ""
        Me.ComboMaintainstatus.SelectedIndex = 0
        Me.TxtComments.Text = ""
        Me.TxtTotalall.Value = 0D

        Me.TxtDocno.Focus()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Typing an existing document number and tabbing away loads that record. A blank or
    ''' whitespace-only box loads nothing.
    ''' </summary>
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        If Trim(TxtDocno.Text).Length > 0 Then
            Call ShowMaintain(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myFrm = New Frm_seekmaintainroom
        myFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        ' The seek dialog reports the chosen document number through myFormParameterStrA. A blank
        ' value means nothing is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowMaintain(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Looks up a Maintainroom row by document number. If one is found, it switches the caption to
    ''' Edit mode and copies every column into its control. If none is found, the fields keep their
    ''' current values. An empty SeekDoc returns before any connection is opened.
    ''' </summary>
    Private Sub ShowMaintain(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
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

        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From  Maintainroom "
            mySql = mySql & " Where Docno=" & AddSqlParameter("Docno", SeekDoc) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                Me.TxtDocno.Text = mySqldr.Item("Docno")
                Me.TxtDays.DateTime = mySqldr.Item("Days")
                Me.TxtTimes.Time = mySqldr.Item("Times")
                Me.TxtRoomcode.Text = mySqldr.Item("Roomcode")
                Me.TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                Me.TxtMaintaindes1.Text = mySqldr.Item("Maintaindes1")
                Me.TxtMaintaindes2.Text = mySqldr.Item("Maintaindes2")
                Me.TxtMaintaindes3.Text = mySqldr.Item("Maintaindes3")
                Me.TxtMaintaindes4.Text = mySqldr.Item("Maintaindes4")

                Me.TxtPersoncode.Text = mySqldr.Item("Personcode")
                Me.TxtPersontitle.Text = mySqldr.Item("Persontitle")
                Me.TxtPersonname.Text = mySqldr.Item("Personname")

                Me.TxtDayrepair.DateTime = mySqldr.Item("Dayrepair")
                Me.TxtTechcode.Text = mySqldr.Item("Techcode")
                Me.TxtTechtitle.Text = mySqldr.Item("Techtitle")
                Me.TxtTechname.Text = mySqldr.Item("Techname")
                Me.TxtMaintainby.Text = mySqldr.Item("Maintainby")

                ' The stored codes are 1-based and combo indexes are 0-based. For example, a
                ' Refbilltype of 1 selects index 0 and a Maintainstatus of 3 selects index 2.
                Me.ComboRefbilltype.SelectedIndex = CInt(mySqldr.Item("Refbilltype")) - 1
                Me.TxtRefdoc.Text = mySqldr.Item("Refdoc")

                Me.TxtComments.Text = mySqldr.Item("Comments")

                Me.ComboMaintainstatus.SelectedIndex = CInt(mySqldr.Item("Maintainstatus")) - 1
                Me.TxtTotalall.Value = mySqldr.Item("Totalall")

            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Function AddSqlParameter(ByVal mName As String, ByVal mValue As String) As String
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = "@" & mName
        ' A Nothing value is stored as an empty string, so the parameter always has a value.
        myParam.Value = If(mValue, "")
        myCmd.Parameters.Add(myParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

End Class
