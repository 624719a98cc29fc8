' Loads translated captions and messages for the electric-meter form, applies per-user
' permissions, handles keyboard shortcuts, and resets the form for a new entry. ClearText sets the
' year and month to the current period. ChkElectric then queries Electricmeterdetail for that
' period and either passes the key to ShowElectric or falls back to SetTemp, which fills the grid
' with 18 blank rows. Every database routine picks its provider from myDatabasetype (0 OleDb, 1
' SQL Server, 2 MySQL) and shares the form-level myConn, myCmd and mySqldr. ChkElectric only
' creates a new connection, so it relies on myCmd already holding a command of the matching
' provider, such as the one CleckPermission creates.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO


Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

#Region "Data Define"

    'Language
    'Data
#End Region

#Region "SetLanguage"
    ''' <summary>
    ''' Applies the translation file Language\&lt;form name&gt;.ns under the startup folder; without
    ''' that file the routine does nothing and the form keeps its current texts.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myFilename As String

        myFilename = Application.StartupPath & "\Language\" & Name & ".ns"

        If Not File.Exists(myFilename) Then
            Exit Sub
        End If

        'Read the File
        Using fs As StreamReader = File.OpenText(myFilename)
            Dim s As String
            Dim fields() As String
            Dim myItem As String

            s = fs.ReadLine

            While Not (s Is Nothing)
                ' Each line is comma-separated: the first field is a tag naming the kind of
                ' element, and the whole field array is passed to the matching helper.
                fields = Split(s, ",")
                myItem = Trim(fields(0))

                ' These six tags share one helper, which is also given the tab control and the
                ' tooltip component.
                If myItem = "LAB" Or myItem = "BTN" Or myItem = "CHB" Or myItem = "TOT" Or myItem = "GRB" Or myItem = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, fields)
                End If

                If myItem = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, fields)
                End If

                If myItem = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, fields)
                End If

                If myItem = "FRM" Then
                    Call ShowLangForm(Me, fields)
                End If

                If myItem = "TST" Or myItem = "TSP" Then
                    Call ShowLangToolStrip(Me, fields)

                End If

                If myItem = "GRD" Then
                    Call ShowLangGrid(Me, GridView, fields)
                End If


                ' MSG lines carry a second field naming which message string to set; keys other
                ' than the listed ones are ignored, and a later line with the same key overwrites
                ' an earlier one.
                If myItem = "MSG" Then
                    If fields(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(fields(1), fields)
                    End If

                    If fields(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN5" Then
                        mWarningMsg5 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN6" Then
                        mWarningMsg6 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN7" Then
                        mWarningMsg7 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "WAN8" Then
                        mWarningMsg8 = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(fields(1), fields)
                    End If
                    If fields(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(fields(1), fields)
                    End If


                    If fields(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(fields(1), fields)
                    End If


                End If

                s = fs.ReadLine
                ' Reading stops at the end of the file or at the first blank line, so nothing
                ' after a blank line is applied; Trim turns the Nothing returned at end of file
                ' into an empty string.
                If Trim(s).Length = 0 Then Exit While
            End While



            fs.Close()

        End Using

    End Sub
#End Region

#Region "Controls"

    ''' <summary>
    ''' Reads this user's row for this form from Permission and disables toolbar buttons the user
    ''' may not use; with no matching row, every button keeps its state.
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

        Dim mySQL As String = ""
        Dim mName As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()

            End With

            ' OleDb takes positional ? markers while the other providers use named ones, so the
            ' parameters must be added in the order they appear in the text: user code first, then
            ' form name.
            mySQL = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            mySQL = mySQL & "And Formname=" & If(myDatabasetype = 0, "?", "@Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mName)
                .Connection = myConn
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With

            ' Only the first matching row is read, and the flags are upper-cased so a stored "n"
            ' also counts as denied.
            mySqldr.Read()
            If mySqldr.HasRows = True Then

                'can control permission
                mCanopen = mySqldr("Canopen").ToString.ToUpper
                mCanadd = mySqldr("Canadd").ToString.ToUpper
                mCanedit = mySqldr("Canedit").ToString.ToUpper
                mCandelete = mySqldr("Candelete").ToString.ToUpper
                mCanprint = mySqldr("Canprint").ToString.ToUpper
                mCandesign = mySqldr("Candesign").ToString.ToUpper

                ' Save serves both adding and editing, so it is disabled only when both are
                ' denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False     'Can't add data into table so disable save 
                If mCandelete = "N" Then ToolStripDel.Enabled = False        'Can't delete data  so disable delete button
                If mCanprint = "N" Then ToolStripPrint.Enabled = False       'Can't print data so disable print button
                If mCandesign = "N" Then ToolStripDesign.Enabled = False       'Can't design report so disable design button

                If mCanopen = "N" Then myConn.Close() 'Can't open form so close database connection

            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        End Try


    End Sub


    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, Up sends Shift+Tab to move back, and
    ''' function keys run toolbar actions (F5 prints with "P", F6 with "D").
    ''' </summary>
    Private Sub Frm_electricmeter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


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
            ' F12 replaces the caption with whatever SwitchMode returns for the current caption.
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            End If
            myFormParameterStrA = Me.Name
            Dim myForm As New Frm_language

            myForm.Location = New Point(myScreenX, myScreenY)
            myForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character handled so controls do not also act on it after KeyDown has
    ''' already turned Enter into a Tab.
    ''' </summary>
    Private Sub Frm_electricmeter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub


    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to add mode for the current year and month, then loads that period's meter
    ''' readings or a blank grid.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")

        TxtYear.Text = Year(Date.Now)
        ' Months run 1 to 12 while combo indexes start at 0, so January selects item 0; this
        ' relies on the combo listing the months in calendar order.
        ComboMonth.SelectedIndex = Month(Date.Now) - 1
        TxtDays.DateTime = Date.Now
        TxtComments.Text = ""

        ' Maps the number of meter digits to mMaxmeter: 4 gives 9000, 5 gives 99000, 6 gives
        ' 999000 and 7 gives 9999000. Any other value leaves mMaxmeter as it was, starting from 0.
        If myMaxElectricmeter = 4 Then
            mMaxmeter = 9000
        ElseIf myMaxElectricmeter = 5 Then
            mMaxmeter = 99000
        ElseIf myMaxElectricmeter = 6 Then
            mMaxmeter = 999000
        ElseIf myMaxElectricmeter = 7 Then
            mMaxmeter = 9999000
        End If

        Call SetPerson()
        ' Must come after the year and month are set above, because ChkElectric builds its lookup
        ' key from TxtYear and ComboMonth.
        Call ChkElectric()

        TxtYear.Focus()

    End Sub

    ''' <summary>
    ''' Checks whether detail rows exist for the selected period and shows them; otherwise builds an
    ''' empty entry grid.
    ''' </summary>
    Private Sub ChkElectric()
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mySql As String = ""
        Dim myDs As DataSet
        Dim myTotalrow As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Electricmeterdetail Where Payitem= " & If(myDatabasetype = 0, "?", "@Payitem")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Parameters.Clear()
                ' The period key is the year text, a hyphen and the first two characters of the
                ' month text, so a month entry starting with "03" yields a key ending in "-03".
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .Connection = myConn
                ' The command is bound to the shared transaction field myTr along with the fresh
                ' connection.
                .Transaction = myTr
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With

            ' One Read is enough to test for rows; ShowElectric receives only the key, not this
            ' reader.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Call ShowElectric(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            Else
                ' The reader and connection are closed before SetTemp, which replaces myConn with
                ' a new connection object and opens it.
                mySqldr.Close()
                myConn.Close()
                Call SetTemp()
            End If

            mySqldr.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub
    ''' <summary>
    ''' Binds the grid to the Electricmeterdetail table and appends 18 blank rows for entry.
    ''' </summary>
    Private Sub SetTemp()
        ' mChkLoop stays False while the rows are being added and is set True in Finally, whether
        ' loading succeeds or fails.
        mChkLoop = False

        Dim myDs As DataSet
        Dim myRowcount As Integer

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select


        Dim mySql As String = ""
        ' Roomcode is selected a second time under the alias Electrictype so the grid has a column
        ' of that name; the Payitem filter is the literal 'Blank'.
        mySql = "Select Electricmeterdetail.*,Roomcode As Electrictype From Electricmeterdetail Where Payitem='Blank'"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The adapter and its command must match the provider of myConn, hence the CType cast
            ' in each case.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, CType(myConn, MySqlConnection))
            End Select

            myDs = New DataSet
            myAdapter.Fill(myDs, "Electricmeterdetail")

            GridControl.DataSource = myDs.Tables("Electricmeterdetail")

            ' Each AddNewRow focuses the new row, so the following SetFocusedRowCellValue calls
            ' fill that row: text cells get empty strings and numeric cells zero.
            For i As Integer = 1 To 18
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("OldElectricmeter"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Electrictype"), "")
            Next

            ' Returns focus to the first row, since the loop leaves it on the last row added.
            GridView.MoveFirst()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()

        End Try

    End Sub
#End Region


End Class
