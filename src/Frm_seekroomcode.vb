''' <summary>
''' Provides a room lookup dialog that searches the Roomcode table by room name or room code, with
''' an optional room-status filter, and shows the matches in a grid. Load builds and applies the
''' language file, then ClearText presets the status filter from myFormParameterStrB. It runs a
''' search at once when mySeekauto is "Y". Every search path goes through SeekData, which opens the
''' shared connection and rebinds the grid. A double-click hands the chosen Roomcode back to the
''' caller through the shared myFormParameterStrA and closes the form.
''' </summary>
Public Class Frm_seekroomcode
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekroomcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Cleared here so that a caller which reads myFormParameterStrA after the dialog closes
        ' gets an empty string when no row was picked.
        myFormParameterStrA = ""
        'กำหนดการค้นอัตโนมัติจาก SeekAuto
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    Public Sub SetLanguage()
        Dim myLangfile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        If System.IO.File.Exists(myLangfile) = False Then
            Exit Sub
        End If

        ' Emptied first because the CMB lines below refill the status list. Without this,
        ' reloading the language would duplicate the entries.
        ComboRoomstatus.Items.Clear()

        Dim myInputTmp As String
        Dim myArrInp() As String
        Dim myTag As String
        Using StrReader As System.IO.StreamReader = System.IO.File.OpenText(myLangfile)
            myInputTmp = StrReader.ReadLine()
            ' Each line is split on commas, and its first field picks the handler. Reading stops
            ' at end of file or at the first blank line, so any lines after a blank one are
            ' ignored.
            Do Until myInputTmp Is Nothing
                myArrInp = Split(myInputTmp, ",")
                myTag = Trim(myArrInp(0))
                '---
                If myTag = "LAB" Or myTag = "BTN" Or myTag = "CHB" Or myTag = "TOT" Or myTag = "GRB" Or myTag = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myArrInp)
                End If
                '---
                If myTag = "RBT" Then
                    ShowLangRadio(Me, TabControl, myArrInp)
                End If
                '---
                If myTag = "CMB" Then
                    ShowLangCombo(Me, TabControl, myArrInp)
                End If
                '---
                If myTag = "FRM" Then
                    ShowLangForm(Me, myArrInp)
                End If
                '---
                If myTag = "TST" Or myTag = "TSP" Then
                    ShowLangToolStrip(Me, myArrInp)
                End If
                '---
                If myTag = "GRD" Then
                    ShowLangGrid(Me, GridView, myArrInp)
                End If
                '---
                If myTag = "MSG" Then
                    ' Only an MSG line whose second field is ERR replaces the error prefix. The
                    ' built-in text stays when no such line exists.
                    If myArrInp(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myArrInp(1), myArrInp)
                    End If
                End If
                myInputTmp = StrReader.ReadLine()
                If Trim(myInputTmp).Length = 0 Then Exit Do
            Loop

            StrReader.Close()
        End Using
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    Private Sub SeekData()
        Dim myDataset As DataSet
        Dim myCol As Integer

        Dim mySearchstring As String
        Dim myDatein As String
        Dim myForm As String
        Dim myReservetype As String
        Dim mySeekParam As String

        Try
            ' The shared myConn and myCmd are recreated for the provider chosen by myDatabasetype:
            ' 0 is OleDb, 1 is SQL Server and 2 is MySQL.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New System.Data.SqlClient.SqlConnection
                    myCmd = New System.Data.SqlClient.SqlCommand
                Case 2
                    myConn = New MySql.Data.MySqlClient.MySqlConnection
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
            End Select

            ' OleDb binds parameters by position with "?", so the name "@Seek" given to
            ' AddWithValue below only matters for providers 1 and 2.
            If myDatabasetype = 0 Then
                mySeekParam = "?"
            Else
                mySeekParam = "@Seek"
            End If

            mySearchstring = ""
            If TxtForm.Text.ToString.Length > 0 Then
                myForm = TxtForm.Text
                myDatein = TxtDatein.Text
            Else
                myForm = ""
                myDatein = ""
            End If
            myReservetype = TxtReservetype.Text

            With myConn
                ' An open connection left over from earlier is closed so the connection string can
                ' be set and the connection reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Radio button 1 searches by room name. Radio button 2, below, searches by room code,
            ' in the same way.
            If RadioButton1.Checked = True Then
                mySearchstring = "Select * From Roomcode Where Roomname Like " & mySeekParam & " "
                ' Index 0 adds no status filter. Any other entry uses the first three characters
                ' of its text as the status code, so an entry starting "OCC" filters on
                ' Roomstatus='OCC'.
                If ComboRoomstatus.SelectedIndex <> 0 Then
                    If Mid(ComboRoomstatus.Text, 1, 3) = "ACT" Then
                        ' In the name search, ACT matches empty, occupied and reserved rooms.
                        mySearchstring = mySearchstring & "And ((Roomstatus='EMP') OR (Roomstatus='OCC') OR (Roomstatus='RSV'))"
                    Else
                        mySearchstring = mySearchstring & "And Roomstatus='" & Mid(ComboRoomstatus.Text, 1, 3) & "' "
                    End If
                End If
                mySearchstring = mySearchstring & " Order By Roomcode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySearchstring, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mySearchstring, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySearchstring, myConn)
                End Select
                ' The text is wrapped in % so the match is a substring match: typing 10 sends
                ' %10%, which matches names such as A101 or 210.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "Roomcode")
                ' The grid is bound to a new DataSet on each search, so earlier results are
                ' replaced rather than merged.
                GridControl.DataSource = myDataset.Tables("Roomcode")
            End If
            If RadioButton2.Checked = True Then
                mySearchstring = "Select * From Roomcode Where Roomcode Like " & mySeekParam & " "
                If ComboRoomstatus.SelectedIndex <> 0 Then
                    If Mid(ComboRoomstatus.Text, 1, 3) = "ACT" Then
                        ' In the code search, ACT matches only EMP and OCC, unlike the name search
                        ' above, which also includes RSV.
                        mySearchstring = mySearchstring & "And ((Roomstatus='EMP') OR (Roomstatus='OCC')) "
                    Else
                        mySearchstring = mySearchstring & "And Roomstatus='" & Mid(ComboRoomstatus.Text, 1, 3) & "' "
                    End If
                End If
                mySearchstring = mySearchstring & " Order By Roomcode"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySearchstring, myConn)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mySearchstring, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySearchstring, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")

                myDataset = New DataSet
                myAdapter.Fill(myDataset, "Roomcode")
                GridControl.DataSource = myDataset.Tables("Roomcode")
            End If
            myConn.Close()
        Catch mException As Exception
            ' Any failure in opening, building or filling is shown with the language-dependent
            ' prefix, and the connection is closed.
            MessageBox.Show(mErrorMsg & mException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        ' Maps the caller's status code in myFormParameterStrB to a combo position: ACT=1, EMP=2,
        ' OCC=3, RSV=4, VAC=5, NUS=6, and anything else to 0 (no filter). This relies on the list
        ' loaded from the language file keeping that order.
        If myFormParameterStrB = "ACT" Then
            ' Changing SelectedIndex raises SelectedIndexChanged, which runs SeekData, so clearing
            ' can itself trigger a search.
            ComboRoomstatus.SelectedIndex = 1
        ElseIf myFormParameterStrB = "EMP" Then
            ComboRoomstatus.SelectedIndex = 2
        ElseIf myFormParameterStrB = "OCC" Then
            ComboRoomstatus.SelectedIndex = 3
            'แจ้งค้น จดมิเตอร์ไฟฟ้า เพื่อป้องกันการใส่ข้อมูลห้องพักที่มีผู้พัก กรณีห้องย้ายเข้าใหม่
            If myFormParameterStrE = "Frm_electricmeter" Or myFormParameterStrE = "Frm_watermeter" Then
                ' When the meter forms ask for occupied rooms, the filter is locked so only
                ' occupied rooms can be picked.
                ComboRoomstatus.Enabled = False
            End If
        ElseIf myFormParameterStrB = "RSV" Then
            ComboRoomstatus.SelectedIndex = 4
        ElseIf myFormParameterStrB = "VAC" Then
            ComboRoomstatus.SelectedIndex = 5
        ElseIf myFormParameterStrB = "NUS" Then
            ComboRoomstatus.SelectedIndex = 6
        Else
            ComboRoomstatus.SelectedIndex = 0
        End If
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.DoubleClick
        ' With an empty grid the form still closes, and myFormParameterStrA keeps the empty value
        ' set at Load.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Roomcode")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekroomcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move focus forward, and Up moves it back with Shift+Tab, so the fields
        ' can be walked with the keyboard.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F4 Then
                ClearText()
            End If
            If e.KeyCode = Keys.F7 Then
                SeekData()
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            ' Ctrl+L opens the language editor for this form, passing the form name through
            ' myFormParameterStrA. The shared value is reset afterwards so no stale room code is
            ' returned. The editor is skipped when myVersion is "SS".
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim myForm As New Frm_language
                    myForm.Location = New Point(129, 101)
                    myForm.ShowDialog()
                    myFormParameterStrA = ""
                End If
            End If
        End If
    End Sub

    Private Sub Frm_seekroomcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' The Enter character is marked handled so it stops here after KeyDown has already turned
        ' Enter into a Tab.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub
    Private Sub ComboRoomstatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboRoomstatus.SelectedIndexChanged
        ' Each status change reruns the search, so the grid follows the filter without pressing
        ' Seek.
        SeekData()
    End Sub
End Class
