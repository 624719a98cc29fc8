' Provides keyboard shortcuts, clearing and save routing for the room code form, and fills the
' room type, floor and building combo boxes from the database. Each Set routine builds a
' connection and command for the provider chosen by myDatabasetype into the shared myConn, myCmd
' and mySqldr fields. It then reads one lookup table and lists each row as "code = description",
' and the matching Get function cuts the code back out of the combo text. ClearText resets the
' inputs, writes Add mode into the title and reloads all three lists, and SaveData reads the mode
' back from the title to choose AddData or EditData.
Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter and Down move focus forward like Tab, and Up moves it back with Shift+Tab. The
    ''' function keys map F2 to save, F3 to delete, F4 to clear, F5 and F6 to PrintData with "P" or
    ''' "D", F9 to close and F12 to a mode switch.
    ''' </summary>
    Private Sub Frm_roomcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F2 Then
                SaveData()
            End If
            If e.KeyCode = Keys.F3 Then
                DeleteData()
            End If
            If e.KeyCode = Keys.F4 Then
                ClearText()
            End If
            If e.KeyCode = Keys.F5 Then
                PrintData("P")
            End If
            If e.KeyCode = Keys.F6 Then
                PrintData("D")
            End If
            If e.KeyCode = Keys.F9 Then
                Me.Close()
            End If
            If e.KeyCode = Keys.F12 Then
                ' The form mode lives in the title text, so switching it here changes what
                ' SaveData does on the next save.
                Me.Text = SwitchMode(Me.Text)
            End If
            ' In VB "=" binds tighter than And, so this reads as Control held and the key equal to
            ' L.
            If e.Control And e.KeyCode = Keys.L Then  'Change Language
                If myVersion <> "SS" Then
                    ' The language dialog learns which form called it through this shared
                    ' variable, so it must be set before ShowDialog.
                    myFormParameterStrA = Me.Name

                    Dim FrmParameter As New Frm_language
                    FrmParameter.Location = New Point(129, 101)
                    FrmParameter.ShowDialog()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab. Marking the Enter character as handled keeps it
    ''' from also reaching the focused control.
    ''' </summary>
    Private Sub Frm_roomcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' The image is disposed before the reference is cleared, so the file or bitmap it holds is
    ''' released rather than left for garbage collection.
    ''' </summary>
    Private Sub ClearPicture()
        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
    End Sub
    Private Sub ClearText()
        ' The title written here is what SaveData later reads through ChkMode, so a cleared form
        ' is treated as a new record.
        Me.Text = SetMode(mFormtext, "Add")
        ClearPicture()

        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If

        TxtRoomcode.Text = ""
        TxtRoomname.Text = ""
        TxtRefdoc.Text = ""
        TxtPrice.Value = 0
        ' Index 0 assumes the status combo already has at least one item.
        ComboRoomstatus.SelectedIndex = 0
        TxtComments.Text = ""
        ' mPathfile is emptied along with the picture so the next record does not keep the
        ' previous one's image path.
        mPathfile = ""

        ' Reloading the three lookup lists picks up codes added elsewhere and resets each combo to
        ' its first entry.
        SetRoomtypecode()
        SetFloorcode()
        SetBuildcode()
        Me.TxtRoomcode.Focus()
    End Sub
    Private Sub BtnRefRoomtypecode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefRoomtypecode.Click
        SetRoomtypecode()
    End Sub
    ''' <summary>
    ''' Fills ComboRoomtypecode from the Roomtypecode table, sorted by code, as "code = description"
    ''' items that GetRoomtypecode parses.
    ''' </summary>
    Private Sub SetRoomtypecode()
        Dim mySql As String = ""

        ' 0 picks OleDb, 1 picks SqlClient and 2 picks MySQL. Any other value leaves whatever
        ' objects myConn and myCmd already held.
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
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' myConn is shared with the form's other routines, so an open state is closed
                ' before the connection string is replaced.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Roomtypecode Order by Roomtypecode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboRoomtypecode.Items.Clear()
            Do While mySqldr.Read()
                ' The " = " separator is what the Get functions search for, so changing it here
                ' breaks code extraction.
                ComboRoomtypecode.Items.Add(mySqldr.Item("Roomtypecode") & " = " & mySqldr.Item("Roomtypedes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            ' Choosing the first row keeps the combo from being blank when the table has data. An
            ' empty table leaves the combo with no selection and empty text.
            If ComboRoomtypecode.Items.Count > 0 Then
                ComboRoomtypecode.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' On any failure the user sees mErrorMsg followed by the exception text, and the list
            ' stays as far as it was filled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The Finally block restores the cursor whether the load succeeded or failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The loop walks backward and overwrites the result at each "=", so the leftmost "=" wins. For
    ''' "A01 = Deluxe" the "=" is at position 5, and Mid(text, 1, 3) gives "A01". The "- 2" drops
    ''' the space before the "=".
    ''' </summary>
    Public Function GetRoomtypecode() As String
        Dim xJ As Integer = 0
        GetRoomtypecode = ""
        ' The loop stops at Length - 1, so the last character is not examined. Text with no "="
        ' returns "".
        For xJ = ComboRoomtypecode.Text.Length - 1 To 1 Step -1
            If Mid(ComboRoomtypecode.Text, xJ, 1) = "=" Then
                GetRoomtypecode = Mid(ComboRoomtypecode.Text, 1, xJ - 2)
            End If
        Next
    End Function

    Private Sub BtnRefFloorcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefFloorcode.Click
        SetFloorcode()
    End Sub
    ''' <summary>
    ''' Works the same way as SetRoomtypecode, loading Floorcode and Floordes into ComboFloorcode.
    ''' </summary>
    Private Sub SetFloorcode()
        Dim mySql As String = ""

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
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Floorcode Order by Floorcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboFloorcode.Items.Clear()
            Do While mySqldr.Read()
                ComboFloorcode.Items.Add(mySqldr.Item("Floorcode") & " = " & mySqldr.Item("Floordes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboFloorcode.Items.Count > 0 Then
                ComboFloorcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same backward scan as GetRoomtypecode on the floor combo. For "2 = Second" it
    ''' returns "2".
    ''' </summary>
    Public Function GetFloorcode() As String
        Dim xJ As Integer = 0
        GetFloorcode = ""
        For xJ = ComboFloorcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboFloorcode.Text, xJ, 1) = "=" Then
                GetFloorcode = Mid(ComboFloorcode.Text, 1, xJ - 2)
            End If
        Next
    End Function

    Private Sub BtnRefBuildcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefBuildcode.Click
        SetBuildcode()
    End Sub
    ''' <summary>
    ''' Works the same way as SetRoomtypecode, loading Buildcode and Builddes into ComboBuildcode.
    ''' </summary>
    Private Sub SetBuildcode()
        Dim mySql As String = ""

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
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * From Buildcode Order by Buildcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboBuildcode.Items.Clear()
            Do While mySqldr.Read()
                ComboBuildcode.Items.Add(mySqldr.Item("Buildcode") & " = " & mySqldr.Item("Builddes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            If ComboBuildcode.Items.Count > 0 Then
                ComboBuildcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same backward scan on the building combo, returning the text before " = ", or ""
    ''' when no "=" is found.
    ''' </summary>
    Public Function GetBuildcode() As String
        Dim xJ As Integer = 0
        GetBuildcode = ""
        For xJ = ComboBuildcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboBuildcode.Text, xJ, 1) = "=" Then
                GetBuildcode = Mid(ComboBuildcode.Text, 1, xJ - 2)
            End If
        Next
    End Function

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Shared by the F2 key and the Save toolbar button.
    ''' </summary>
    Private Sub SaveData()
        ' The routine returns without saving only when both permission flags are "N". If either
        ' one is not "N", the routine goes on to dispatch.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' A title in Add mode, as written by ClearText, leads to AddData, and any other mode leads
        ' to EditData.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
End Class
