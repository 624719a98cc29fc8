' Searches unbilled pay-head records by one chosen field, a date range and an optional document
' type, lists them in a grid, and hands the double-clicked row's document number back through the
' shared myFormParameterStrA before closing. Loading applies the form's language file, resets the
' criteria and clears that shared value, and searches at once when mySeekauto is "Y". SeekData
' picks connection and adapter classes from myDatabasetype and opens the shared myConn with
' myStrConn. Key handlers turn Enter and arrows into focus moves and map F4, F7 and F9 to clear,
' search and close.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class Frm_seekpay
    ''' <summary>
    ''' Default prefix put before exception text in error boxes; a MSG line whose second field is
    ''' ERR replaces it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekpay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        ClearText()
        ' Cleared so that closing without picking a row leaves the caller an empty string.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then Call SeekData()
    End Sub
    Public Sub SetLanguage()
        ' Without this file the form keeps its designer text and the loop below is skipped.
        Dim myLangFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(myLangFile) = False Then Return
        Using MyLang As StreamReader = File.OpenText(myLangFile)
            ComboDoctype.Items.Clear()
            ' อ่านบรรทัดจากไฟล์
            Dim MyData As String = MyLang.ReadLine
            Do Until MyData Is Nothing
                ' Each line is comma separated; the first field names the kind of entry and routes
                ' the whole line to the matching helper.
                Dim Line() As String = Split(MyData, ",")
                Dim LineID As String = Trim(Line(0))
                If LineID = "LAB" Or LineID = "BTN" Or LineID = "CHB" Or LineID = "TOT" Or LineID = "GRB" Or LineID = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, Line)
                End If
                If LineID = "RBT" Then ShowLangRadio(Me, TabControl, Line)
                If LineID = "CMB" Then ShowLangCombo(Me, TabControl, Line)
                If LineID = "FRM" Then ShowLangForm(Me, Line)
                If LineID = "TST" Or LineID = "TSP" Then ShowLangToolStrip(Me, Line)
                If LineID = "GRD" Then ShowLangGrid(Me, GridView, Line)
                If LineID = "MSG" Then
                    If Line(1) = "ERR" Then mErrorMsg = ShowLangMSG(Line(1), Line)
                End If
                '  ขึ้นบรรทัดใหม่
                MyData = MyLang.ReadLine
                ' A blank line ends reading just as end of file does.
                If Trim(MyData).Length = 0 Then Exit Do
            Loop
            MyLang.Close()
        End Using
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim sql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' OleDb binds by position with "?", while SqlClient and MySQL use the named @Seek, so
            ' the single parameter added below fits all three.
            Dim mSeekParam As String = If(myDatabasetype = 0, "?", "@Seek")
            If RadioButton1.Checked = True Then sql = "Select * From Payhead Where Docno  Like " & mSeekParam & " "
            If RadioButton2.Checked = True Then sql = "Select * From Payhead Where Docidcard Like " & mSeekParam & " "
            If RadioButton3.Checked = True Then sql = "Select * From Payhead Where Doccode  Like " & mSeekParam & " "
            If RadioButton4.Checked = True Then sql = "Select * From Payhead Where Docname Like " & mSeekParam & " "
            ' Both days are inclusive because of Between, and .Date drops the time part; only the
            ' search text is passed as a parameter.
            sql = sql & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            sql &= " And Billingstatus ='N'"
            ' Index 0 applies no Doctype filter, so all types are listed.
            If ComboDoctype.SelectedIndex = 1 Then
                sql &= " And Doctype = '1'"
            ElseIf ComboDoctype.SelectedIndex = 2 Then
                sql &= " And Doctype = '2'"
            End If
            sql &= " Order By Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            ' The % wrapping makes this a contains match, so "12" finds "A120"; empty text matches
            ' every non-null value in the column.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
            Dim MyDs As New DataSet
            myAdapter.Fill(MyDs, "Payhead")
            ' Each search binds a new table, replacing the previous results.
            GridControl.DataSource = MyDs.Tables("Payhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' Defaults: empty text, both days today, all document types, search by Docno.
        TxtSeek.Text = "" : TxtBeginday.DateTime = Date.Now.Date : TxtEndday.DateTime = Date.Now.Date : ComboDoctype.SelectedIndex = 0
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' With no rows the form still closes, leaving the shared value empty.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Close()
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves back with Shift+Tab.
    ''' </summary>
    Private Sub Frm_seekotherpay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim xlang As New Frm_language
                xlang.Location = New Point(myScreenX, myScreenY)
                xlang.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekotherpay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Keeps Enter, already turned into Tab above, from also reaching the focused control as a
        ' character.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

End Class
