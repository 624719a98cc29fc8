' A lookup form searches the Groupdoc table by description or by code and hands the chosen code
' back through the shared myFormParameterStrA. SeekData builds a LIKE query with a substring
' pattern and binds the result to the grid. The query runs on whichever provider myDatabasetype
' selects, using the shared myConn and myAdapter. Double-clicking a row stores its Groupdoc value
' and closes the form. Keyboard handling moves between the form and the grid by switching
' KeyPreview.
Imports System.IO
Public Class Frm_seekgroupdoc
    ''' <summary>
    ''' This is the prefix put in front of exception text in SeekData. An MSG line of type ERR in
    ''' the language file can replace it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekgroupdoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' The value is cleared on load, so closing without a double-click pick leaves it empty.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    ''' <summary>
    ''' The language file is read line by line, and each comma-split line is routed by its first
    ''' field to a helper. Reading stops at end of file or at the first blank line, because Trim
    ''' returns an empty string for Nothing.
    ''' </summary>
    Sub SetLanguage()
        Dim lang As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(lang) Then
            Exit Sub
        End If
        Dim str As String
        Dim words() As String
        Dim typ As String
        Using sh As StreamReader = File.OpenText(lang)
            str = sh.ReadLine
            Do While str IsNot Nothing
                words = Split(str, ",")
                typ = Trim(words(0))
                '------------------------------------------------------------------------------------------- control text base
                If typ = "LAB" Or typ = "BTN" Or typ = "CHB" Or typ = "TOT" Or typ = "GRB" Or typ = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, words)
                End If
                If typ = "RBT" Then ShowLangRadio(Me, TabControl, words)
                If typ = "CMB" Then ShowLangCombo(Me, TabControl, words)
                '-------------------------------------------------------------------------------------------
                If typ = "FRM" Then ShowLangForm(Me, words)
                If typ = "TST" Or typ = "TSP" Then ShowLangToolStrip(Me, words)
                If typ = "GRD" Then ShowLangGrid(Me, GridView, words)
                If typ = "MSG" Then
                    If words(1) = "ERR" Then mErrorMsg = ShowLangMSG(words(1), words)
                End If
                str = sh.ReadLine
                If Trim(str).Length = 0 Then Exit Do
            Loop
            sh.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    ''' <summary>
    ''' A fresh connection of the configured provider type is created on every search.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0  '0 = Access,1 = SqlServer,2 = MySql
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim sql As String = ""
        Dim seekParam As String = "@Seek"
        ' Access OleDb uses positional "?" markers, while SqlClient and MySql bind the named
        ' @Seek.
        If myDatabasetype = 0 Then seekParam = "?"
        ' ClearText checks RadioButton1, so one mode is normally set. RadioButton1 matches on
        ' description and RadioButton2 matches on code.
        If RadioButton1.Checked = True Then
            sql = "Select * From Groupdoc Where Groupdocdes Like " & seekParam & " Order By Groupdoc"
        End If
        If RadioButton2.Checked = True Then
            sql = "Select * From Groupdoc Where Groupdoc Like " & seekParam & " Order By Groupdoc"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0  '0 = Access,1 = SqlServer,2 = MySql
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim oleCmd As New OleDb.OleDbCommand(sql, myConn)
                    ' The text is wrapped in %, so it matches anywhere in the column. For example,
                    ' "AB" becomes "%AB%" and finds "XABY". Empty text becomes "%%", which matches
                    ' every non-null value.
                    oleCmd.Parameters.AddWithValue(seekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = oleCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim sqlCmd As New SqlClient.SqlCommand(sql, myConn)
                    sqlCmd.Parameters.AddWithValue(seekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = sqlCmd
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mySqlCmd As New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)
                    mySqlCmd.Parameters.AddWithValue(seekParam, "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mySqlCmd
            End Select
            Dim rs As New DataSet
            ' The table is named so that the grid can be bound to it by the same name on the next
            ' line.
            myAdapter.Fill(rs, "Groupdoc")
            GridControl.DataSource = rs.Tables("Groupdoc")
            myConn.Close()
        Catch ex As Exception
            ' A failure is reported with the error prefix, and the connection is still closed so
            ' the next search starts clean.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' The focused row's Groupdoc cell becomes the result. If the grid is empty, the form
            ' closes with the value still empty.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Groupdoc")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekgroupdoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward, and Up moves it back with Shift+Tab. This handler
        ' only runs while KeyPreview is true, that is, while the grid is not focused.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The form's name is passed to Frm_language through the shared parameter, then cleared
            ' once the modal dialog returns.
            If myVersion = "SN" Then
                myFormParameterStrA = Me.Name
                Dim rpt As New Frm_language
                rpt.Location = New System.Drawing.Point(myScreenX, myScreenY)
                rpt.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekgroupdoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is marked handled so it does not also arrive as a character after KeyDown has
        ' already turned it into Tab.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True

        End If
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' KeyPreview is turned off so the grid keeps Enter and the arrow keys for its own
        ' navigation. GridView_KeyDown then handles the function keys instead.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Here the language editor opens for any version except "SS", while the form-level
            ' handler requires "SN".
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim rpt As New Frm_language
                rpt.Location = New System.Drawing.Point(myScreenX, myScreenY)
                rpt.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
End Class
