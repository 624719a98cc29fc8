''' <summary>
''' Lets a user find reserve-money records by one chosen column and a date range, show them in a
''' grid, and pick one by double-click. Load applies language text from a per-form .ns file, resets
''' the inputs, and searches at once when mySeekauto is "Y". SeekData builds a Like query for the
''' column picked by the radio buttons, binds the search text as a parameter for whichever of three
''' providers myDatabasetype selects, and fills the grid. The chosen Docno goes back to the caller
''' through the shared myFormParameterStrA, which Load empties first. Key handlers turn Enter and
''' the arrow keys into focus moves, and F4, F7 and F9 into clear, search and close.
''' </summary>
Public Class Frm_seekreservemoney
    ''' <summary>
    ''' Prefix put before the exception text in SeekData's message box; SetLanguage may replace it
    ''' with the MSG,ERR entry from the language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekreservemoney_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '------------------------- Initial Language Text -------------------------
        CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        SetLanguage()
        '------------------------- End Initial Language Text -------------------------
        ClearText()
        ' Empties the return slot so a caller reading it after the form closes sees an empty
        ' string unless a row was double-clicked.
        myFormParameterStrA = ""
        'เมื่อกำหนดค่าในการค้นหาข้อมูลอัตโนมัติ
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

#Region " Language "
    Public Sub SetLanguage()
        ' The language file is named after the form, e.g.
        ' StartupPath\Language\Frm_seekreservemoney.ns; without it the designer text stays as it
        ' is.
        Dim _LanguageFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        '----------
        If System.IO.File.Exists(_LanguageFile) = False Then
            '----------
        Else
            Dim obj As System.IO.StreamReader
            Dim _Line As String
            Dim _Tag As String
            Dim _Str() As String
            '----------
            obj = System.IO.File.OpenText(_LanguageFile)
            Try
                _Line = obj.ReadLine
                Do Until _Line Is Nothing
                    ' Each line is comma-separated, and the tag in the first field decides which
                    ' helper applies the rest, e.g. a "GRD,..." line goes to ShowLangGrid for
                    ' GridView.
                    _Str = Split(_Line, ",")
                    _Tag = Trim(_Str(0))
                    If _Tag = "LAB" Or _Tag = "BTN" Or _Tag = "CHB" Or _
                        _Tag = "TOT" Or _Tag = "GRB" Or _Tag = "TAB" Then
                        ShowLangText(Me, Me.TabControl, Me.ToolTip, _Str)
                    End If
                    If _Tag = "RBT" Then
                        ShowLangRadio(Me, TabControl, _Str)
                    End If
                    If _Tag = "CMB" Then
                        ShowLangCombo(Me, Me.TabControl, _Str)
                    End If
                    If _Tag = "FRM" Then
                        ShowLangForm(Me, _Str)
                    End If
                    If _Tag = "TST" Or _Tag = "TSP" Then
                        ShowLangToolStrip(Me, _Str)
                    End If
                    If _Tag = "GRD" Then
                        ShowLangGrid(Me, Me.GridView, _Str)
                    End If
                    If _Tag = "MSG" Then
                        If _Str(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(_Str(1), _Str)
                        End If
                    End If
                    _Line = obj.ReadLine
                    ' Reading stops at the first blank line or at the end of the file, so entries
                    ' after a blank line are not applied.
                    If Trim(_Line).Length = 0 Then
                        Exit Do
                    End If
                Loop
                obj.Close()
            Finally
                ' Finally disposes the reader even if a helper throws partway through; the Close
                ' above runs only on the normal path.
                If obj IsNot Nothing Then
                    obj.Dispose()
                End If
            End Try
        End If
    End Sub
#End Region

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        '--------------------- connection ---------------------
        Select Case myDatabasetype
            ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server, 2 MySQL; any other value
            ' leaves myConn as it was.
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        '--------------------- end connection ---------------------
        Dim _SQL As String = ""
        Try
            With myConn
                ' Closes an open connection first, because ConnectionString cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim _Seek As String = "@Seek"
            ' OleDb uses positional "?" markers, so the single parameter added below is matched by
            ' position and its "@Seek" name does not matter there.
            If myDatabasetype = 0 Then _Seek = "?"
            '---------------------- Check type of seek --------------------
            If RadioButton1.Checked = True Then _SQL = "Select * From Reservemoney Where Roomcode  Like " & _Seek & " "
            If RadioButton2.Checked = True Then _SQL = "Select * From Reservemoney Where Arcarddoc Like " & _Seek & " "
            If RadioButton3.Checked = True Then _SQL = "Select * From Reservemoney Where Docidcard  Like " & _Seek & " "
            If RadioButton4.Checked = True Then _SQL = "Select * From Reservemoney Where Docname Like " & _Seek & " "
            If RadioButton5.Checked = True Then _SQL = "Select * From Reservemoney Where Docno Like " & _Seek & " "
            If RadioButton6.Checked = True Then _SQL = "Select * From Reservemoney Where Doccode  Like " & _Seek & " "
            '---------------------- End check type of seek --------------------
            _SQL &= " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            ' The date range added above includes both ends, so equal begin and end days (the
            ' ClearText default) match that single day; rows are then sorted by day, document
            ' number, room and card document.
            _SQL &= " Order By Days,Docno,Roomcode,Arcarddoc "
            '---------------------------------
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    Dim _OleCmd As New OleDb.OleDbCommand(_SQL, myConn)
                    ' The search text is wrapped in % so it matches anywhere in the column, e.g.
                    ' "A1" becomes "%A1%" and matches "BA12"; an empty box gives "%%", which
                    ' matches every non-null value.
                    _OleCmd.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = _OleCmd
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    Dim _SqlCmd As New SqlClient.SqlCommand(_SQL, myConn)
                    _SqlCmd.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = _SqlCmd
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim _MyCmd As New MySql.Data.MySqlClient.MySqlCommand(_SQL, myConn)
                    _MyCmd.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = _MyCmd
            End Select
            Dim _Ds As New DataSet
            ' The connection is already open, so Fill leaves it open; that is why Close is called
            ' right after the grid is bound.
            myAdapter.Fill(_Ds, "Reservemoney")
            GridControl.DataSource = _Ds.Tables("Reservemoney")
            myConn.Close()
        Catch ex As Exception
            ' Any failure, whether in connecting, in the SQL or in the provider, is shown with the
            ' mErrorMsg prefix, and the grid keeps its previous data.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtBeginday.DateTime = Date.Now.Date
        TxtEndday.DateTime = Date.Now.Date
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' The focused row's Docno becomes the caller's result; the form closes on a
            ' double-click even when the grid has no rows, and the result then stays empty.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekreservemoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward and Up moves it back (Shift+Tab), through
            ' simulated keystrokes.
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F7 Then SeekData()
        If e.KeyCode = Keys.F9 Then Call Close()
        If e.Control = True And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor except when myVersion is "SS"; the form name is
            ' passed in myFormParameterStrA and cleared afterwards so it is not later read as a
            ' selected Docno.
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim _FrmLanguage As New Frm_language
            _FrmLanguage.Location = New Point(myScreenX, myScreenY)
            _FrmLanguage.ShowDialog()
            myFormParameterStrA = ""
            Exit Sub
        End If
    End Sub

    Private Sub Frm_seekreservemoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Swallows the Enter character after KeyDown has already turned Enter into a Tab, so
            ' the focused control does not also receive it.
            e.Handled = True
            Exit Sub
        End If
    End Sub

End Class
