' Implements an accounting-document search dialog that queries the Accdatahead table on OLE DB,
' SQL Server or MySQL, chosen by the shared myDatabasetype, and shows matching rows in a grid.
' Load localises the controls, resets the filters and, when mySeekauto is "Y", runs a search at
' once. Each search opens myConn, fills a new DataSet through myAdapter and closes the connection.
' Double-clicking a row hands its Docno back to the caller through the shared myFormParameterStrA
' and closes the form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class Frm_seekaccdata
    ''' <summary>
    ''' Default prefix for error messages; SetLanguage replaces it when the language file has an MSG
    ''' line whose second field is ERR.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekaccdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Clears the shared return value so a caller that reads it after the form closes gets an
        ' empty string unless a row was double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    Public Sub SetLanguage()
        ' The file is named after the form, so each form reads its own comma-separated lines from
        ' the Language folder under the startup path; with no file, the designer texts stay.
        Dim xStr As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(xStr) Then
            Exit Sub
        End If
        Using sr As IO.StreamReader = IO.File.OpenText(xStr)
            Dim strData As String = sr.ReadLine()
            Do Until strData Is Nothing
                ' The first field is a tag that picks the helper for that line's control type;
                ' lines with an unknown tag are skipped.
                Dim st() As String = Split(strData, ",")
                Dim partA As String = Trim(st(0))
                If partA = "LAB" Or partA = "BTN" Or partA = "CHB" Or partA = "TOT" Or partA = "GRB" Or partA = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, st)
                ElseIf partA = "RBT" Then
                    ShowLangRadio(Me, TabControl, st)
                ElseIf partA = "CMB" Then
                    ShowLangCombo(Me, TabControl, st)
                ElseIf partA = "FRM" Then
                    ShowLangForm(Me, st)
                ElseIf partA = "TST" Or partA = "TSP" Then
                    ShowLangToolStrip(Me, st)
                ElseIf partA = "GRD" Then
                    ShowLangGrid(Me, GridView, st)
                ElseIf partA = "MSG" Then
                    If st(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(st(1), st)
                    End If
                End If
                strData = sr.ReadLine()
                ' Reading stops at the first blank line as well as at end of file, because Trim
                ' turns Nothing into an empty string.
                If Trim(strData).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim myStr As String = ""
        ' Wraps the typed text in wildcards for a contains-match, so "INV" becomes "%INV%".
        Dim xSeek As String = "%" & TxtSeek.Text & "%"
        Dim xParam As String = "@Seek"
        Dim xParamCount As Integer = 0
        ' OLE DB takes only positional "?" markers, whereas the SQL Server and MySQL providers
        ' take the named @Seek.
        If myDatabasetype = 0 Then
            xParam = "?"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Only the date-range choice puts values straight into the SQL text, formatted by
            ' SeekDate; the other choices use parameters, and xParamCount stays 0 here.
            If RadioButton1.Checked = True Then
                myStr = "Select * From Accdatahead "
                myStr &= " Where Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton2.Checked = True Then
                myStr = "Select * From Accdatahead Where (Bookname Like " & xParam & " Or Bookacc Like " & xParam & ") "
                xParamCount = 2
            End If
            If RadioButton3.Checked = True Then
                myStr = "Select * From Accdatahead Where (Bookcode Like " & xParam & " Or Bookdes Like " & xParam & ") "
                xParamCount = 2
            End If
            If RadioButton4.Checked = True Then
                myStr = "Select * From Accdatahead Where Docno Like " & xParam & " "
                xParamCount = 1
            End If
            ' Every choice ends its WHERE clause with a condition, so this AND joins on, limiting
            ' results to rows whose Accstatus is N.
            myStr &= " And Accstatus ='N' "
            myStr &= " Order By Days,Docno"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                    ' Positional markers need one value per "?" in the text, so a name or account
                    ' search adds the same pattern twice.
                    For xIndex As Integer = 1 To xParamCount
                        myAdapter.SelectCommand.Parameters.AddWithValue("?", xSeek)
                    Next
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myStr, myConn)
                    If xParamCount > 0 Then
                        ' A named parameter covers every @Seek in the query, so one value is
                        ' enough even when it appears twice.
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", xSeek)
                    End If
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
                    If xParamCount > 0 Then
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", xSeek)
                    End If
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Accdatahead")
            GridControl.DataSource = myDs.Tables("Accdatahead")
            myConn.Close()
        Catch ex As Exception
            ' The Thai prefix, or the one from the language file, is put before the provider's
            ' message, and the connection is closed here too.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtBeginday.DateTime = System.DateTime.Now.Date
        TxtEndday.DateTime = System.DateTime.Now.Date
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtSeek.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' The date fields are made visible above as well, because checking RadioButton1 raises no
        ' CheckedChanged event when it is already checked.
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' Returns the focused row's Docno through the shared variable; with no rows the form
            ' still closes and the value stays empty.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub
    Private Sub Frm_seekaccdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move to the next control, and Up moves back through Shift+Tab.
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
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                frm.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekaccdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marks Enter as handled so that, after KeyDown has moved focus, the key press goes no
            ' further.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Each option's handler shows only its own input: the date pickers for the date range, or the
    ''' single text box for the three text searches.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtSeek.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtSeek.Visible = True
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtSeek.Visible = True
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtSeek.Visible = True
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub
End Class
