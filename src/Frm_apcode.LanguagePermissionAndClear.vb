Imports System.IO
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns under the startup folder one comma-separated line at a
    ''' time. The first field is a tag that picks which helper applies the rest of the line to the
    ''' form. If the file is absent, the designer texts stay unchanged.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFile As String
        Dim mLine As String
        Dim mStrField() As String
        Dim mChk As String
        Dim mFileExists As Boolean

        mFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        mFileExists = File.Exists(mFile)
        If mFileExists = False Then Exit Sub
        Using mReader As StreamReader = File.OpenText(mFile)
            '-------------------------------------------------------------
            mLine = mReader.ReadLine()
            While Not mLine Is Nothing
                ' Fields are split on every comma, so a line such as "MSG,ADD,..." gives field 0
                ' "MSG" and field 1 "ADD". The trimmed field 0 is compared case-sensitively
                ' against the tags below.
                mStrField = Split(mLine, ",")
                mChk = Trim(mStrField(0))
                '--------------LAB BTN CKB TOT GRB TAB-------------
                If mChk = "LAB" Or mChk = "BTN" Or mChk = "CHB" Or mChk = "TOT" Or mChk = "GRB" Or mChk = "TAB" Then
                    ' Labels, buttons, check boxes, tooltips, group boxes and tab pages share one
                    ' helper; it also receives the TabControl and ToolTip so it can reach controls
                    ' on tab pages and tooltip texts.
                    ShowLangText(Me, TabControl, ToolTip, mStrField)
                End If
                '--------------RBT--------------
                If mChk = "RBT" Then
                    ShowLangRadio(Me, TabControl, mStrField)
                End If
                '--------------CMB--------------
                If mChk = "CMB" Then
                    ShowLangCombo(Me, TabControl, mStrField)
                End If
                '--------------FRM--------------
                If mChk = "FRM" Then
                    ShowLangForm(Me, mStrField)
                End If
                '--------------TST TSP--------------
                If mChk = "TST" Or mChk = "TSP" Then
                    ShowLangToolStrip(Me, mStrField)
                End If
                '--------------GRD--------------
                If mChk = "GRD" Then
                End If
                '----------------GRDT-----------------
                If mChk = "GRDT" Then
                End If
                '----------------GRDL-----------------
                If mChk = "GRDL" Then
                End If
                '----------------GRDRPP-----------------
                If mChk = "GRDRPP" Then
                End If
                '--------------MSG--------------
                If mChk = "MSG" Then
                    ' For MSG lines, field 1 chooses which message variable is filled, and
                    ' ShowLangMSG receives that key plus the whole field array. A key not listed
                    ' here is ignored, and a MSG line with no second field raises an index error.
                    If mStrField(1) = "ADD" Then mAddMsg = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "EDT" Then mEditMsg = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "WAN" Then mWarningMsg = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "CLP" Then mDeletePicture = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "DUP" Then mDupMsg = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mStrField(1), mStrField)
                    If mStrField(1) = "ERR" Then mErrorMsg = ShowLangMSG(mStrField(1), mStrField)
                End If
                '-------------------------------------------------------------
                mLine = mReader.ReadLine()
                ' Trim turns a Nothing from end of file into an empty string, so the loop ends at
                ' end of file and also at the first blank line; any lines after a blank line are
                ' never read.
                If Trim(mLine).Length = 0 Then Exit While
            End While
            '-------------------------------------------------------------
            mReader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Picks the connection and command classes from myDatabasetype: 0 uses OleDb, 1 uses SqlClient
    ''' and 2 uses MySql. Any other value keeps whatever objects the shared fields already hold.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        '---------------------------------------------------------
        Dim myPermisstr As String = ""
        Dim mFormname As String
        Dim mParam As Object
        mFormname = Me.Name
        Try
            With myConn
                ' An open connection is closed first because ADO.NET does not allow the connection
                ' string to change while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            '------------------------------------------------------------
            myPermisstr = "Select * From Permission Where Usercode=@Usercode "
            myPermisstr &= "And Formname=@Formname"
            ' OleDb binds parameters by position through "?" markers, so the two Add calls below
            ' must stay in Usercode-then-Formname order for Access/OleDb.
            If myDatabasetype = 0 Then myPermisstr = Replace(Replace(myPermisstr, "@Usercode", "?"), "@Formname", "?")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myPermisstr
                .Connection = myConn
                ' Appending "" turns a Nothing user code into an empty string so the parameter
                ' always has a string value.
                mParam = .CreateParameter() : mParam.ParameterName = "@Usercode" : mParam.Value = myUserCode & "" : .Parameters.Add(mParam)
                mParam = .CreateParameter() : mParam.ParameterName = "@Formname" : mParam.Value = mFormname : .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            '---------------------------------------------------------------
            mySqldr.Read()
            ' HasRows is checked after the first Read, and only that first matching row is used.
            ' With no row, every toolbar button keeps its current state.
            If mySqldr.HasRows = True Then
                ' Flags are upper-cased, so "n" and "N" both count as denied; any value other than
                ' "N" leaves the button enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays available if either adding or editing is allowed, and it is disabled
                ' only when both are "N".
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False

                If mCanopen = "N" Then myConn.Close()
            End If
            myConn.Close()
            '----------------------------------------------------------------------------
        Catch ex As Exception
            ' Any failure while connecting or reading is shown with the localized error prefix
            ' loaded by SetLanguage; the toolbar is left as it was.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub Frm_apcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward with a simulated Tab, and Up moves it back with
        ' Shift+Tab. The function keys drive the same actions as the toolbar.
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
            Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                Dim mFrm As Frm_language
                ' The form name is passed to the language dialog through the shared
                ' myFormParameterStrA before the dialog opens modally at the stored screen
                ' position.
                myFormParameterStrA = Me.Name
                mFrm = New Frm_language
                mFrm.Location = New Point(myScreenX, myScreenY)
                mFrm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_apcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marking the Enter character handled stops it from reaching the focused control after
        ' KeyDown has already turned it into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' The image is disposed before the reference is dropped, so its GDI resources and any file it
    ''' was loaded from are released right away.
    ''' </summary>
    Private Sub ClearPicture()
        If Not Me.Picture.Image Is Nothing Then
            Me.Picture.Image.Dispose()
            Me.Picture.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to Add mode with empty fields, a reloaded group list, no picture path, and
    ''' focus on the code box on the first tab. mChkLoop is False for the whole reset and becomes
    ''' True only on the last line.
    ''' </summary>
    Private Sub ClearText()
        mChkLoop = False
        ClearPicture()
        Text = SetMode(mFormtext, "Add")

        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        Call SetApgroupcode()
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        TxtApemail.Text = ""
        TxtApwebsite.Text = ""
        TxtApbirthday.Text = ""
        TxtApidcard.Text = ""
        TxtApbranchcode.Text = ""
        TxtApcontactname1.Text = ""
        TxtApcontacttel1.Text = ""
        TxtApcontactdes1.Text = ""
        TxtApcontactname2.Text = ""
        TxtApcontacttel2.Text = ""
        TxtApcontactdes2.Text = ""
        TxtComments.Text = ""
        Call GetApgroupcode()

        mPathfile = ""
        TabControl.SelectedTab = TabApcode
        TxtApcode.Focus()
        mChkLoop = True
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        SetApgroupcode()
    End Sub

    ''' <summary>
    ''' Refills the group combo from the Apgroupcode table in code order. Each item is "code =
    ''' description", so a row with code "A01" and description "Local" shows as "A01 = Local".
    ''' </summary>
    Private Sub SetApgroupcode()
        Dim mStrCmd As String = ""

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select


        Try
            ' The wait cursor is set inside Try so that the Finally block restores it on both the
            ' success and error paths.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            '------------------------------------------
            mStrCmd = "Select * From Apgroupcode Order by Apgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCmd
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            '------------------------------------------
            ComboApgroupcode.Items.Clear()
            While mySqldr.Read
                ComboApgroupcode.Items.Add(mySqldr.Item("Apgroupcode") & " = " & mySqldr.Item("Apgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()

            ' The first group is selected whenever rows exist, and an empty table leaves the combo
            ' with no selection.
            If ComboApgroupcode.Items.Count > 0 Then ComboApgroupcode.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub


    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        ' Turning KeyPreview back on lets the form's KeyDown shortcuts receive keys again after
        ' the grid loses focus.
        Me.KeyPreview = True
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRundoc.Click
        ' Switches the caption to Add mode and sets mChkrundoc to "Y" before a new code is
        ' generated.
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub

    ''' <summary>
    ''' Builds the next supplier code from the first Docno row: the trimmed prefix in Apcoderef
    ''' followed by RunDigit of Apcoderun plus one. For example, prefix "AP" with counter 41 gives
    ''' "AP" &amp; RunDigit(42). When myRunDoc is "N", nothing runs.
    ''' </summary>
    Private Sub Rundoc()
        Dim mStrCmd As String
        If myRunDoc = "N" Then Exit Sub
        '------------------------------------------
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        '------------------------------------------
        mStrCmd = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            '----------------------------------------------
            mStrCmd = "Select * From Docno"
            '------------------------------------------
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrCmd
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            '------------------------------------------
            mySqldr.Read()
            ' If Docno is empty, TxtApcode keeps whatever text it already had.
            If mySqldr.HasRows = True Then
                TxtApcode.Text = Trim(mySqldr.Item("Apcoderef")) & RunDigit(mySqldr.Item("Apcoderun") + 1)
            End If

            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles TxtApcode.Leave
        ' Leaving the code box looks up the typed code, and an empty box skips the lookup.
        If TxtApcode.Text.Length > 0 Then Call ShowApcode(TxtApcode.Text)
    End Sub
End Class
