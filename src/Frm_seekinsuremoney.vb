' Provides a search dialog over the Insuremoney table that returns a chosen Docno to its caller.
' On load it applies translated captions from a language file, resets the inputs and clears the
' shared myFormParameterStrA, and it runs a search at once when mySeekauto is "Y". SeekData opens
' a connection of the configured kind, filters on the field picked by the radio buttons plus a
' date range, and binds the result to the grid. Double-clicking a row stores its Docno in
' myFormParameterStrA and closes the form, so the caller reads that value after the dialog
' returns.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Public Class Frm_seekinsuremoney
    ''' <summary>
    ''' Default prefix for error messages; SetLanguage replaces it when the language file has a MSG
    ''' line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekinsuremoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()
        ' Cleared on every open so the caller never reads a Docno left over from an earlier use of
        ' this dialog; it stays empty unless a row is double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            Call SeekData()
        End If 'ต้องการให้แสดง Data ทั้งหมดเมื่อเปิดฟอร์ม
    End Sub
    ''' <summary>
    ''' Does nothing when the form has no .ns file, leaving the captions as designed.
    ''' </summary>
    Public Sub SetLanguage()
        Dim strLanguageFile, strTag As String
        Dim strFields() As String

        strLanguageFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(strLanguageFile) Then
            Exit Sub
        End If

        Using sr As System.IO.StreamReader = System.IO.File.OpenText(strLanguageFile)
            Dim strRecord As String = sr.ReadLine
            While Not strRecord Is Nothing
                ' Each record is comma-separated, and its first field is a tag that picks which
                ' helper applies the remaining fields.
                strFields = Split(strRecord, ",")
                strTag = Trim$(strFields(0))
                If strTag = "LAB" Or strTag = "BTN" Or strTag = "CHB" Or strTag = "TOT" Or strTag = "GRB" Or strTag = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, strFields)
                End If
                If strTag = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, strFields)
                End If
                If strTag = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, strFields)
                End If
                If strTag = "FRM" Then
                    Call ShowLangForm(Me, strFields)
                End If
                If strTag = "TST" Or strTag = "TSP" Then
                    Call ShowLangToolStrip(Me, strFields)
                End If
                If strTag = "GRD" Then
                    Call ShowLangGrid(Me, GridView, strFields)
                End If
                If strTag = "MSG" Then
                    If strFields(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(strFields(1), strFields)
                    End If
                End If
                strRecord = sr.ReadLine
                ' Reading stops at the first blank line as well as at end of file; Trim turns the
                ' Nothing returned at end of file into an empty string, so that case also exits
                ' here.
                If Trim(strRecord).Length = 0 Then Exit While
            End While
            sr.Close()
        End Using

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        'SeekData - ค้นหาข้อมูล
        Call SeekData()

    End Sub
    ''' <summary>
    ''' Builds a fresh connection object each time, chosen by myDatabasetype: 0 for OleDb, 1 for SQL
    ''' Server, 2 for MySQL.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim strSql As String = ""
        Dim strSeekParam As String = "@Seek"
        ' OleDb binds parameters by position with "?", while the other two providers use the named
        ' "@Seek".
        If myDatabasetype = 0 Then strSeekParam = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only the column in the WHERE clause changes between the radio buttons; the search
            ' value is always bound through the parameter rather than placed in the SQL text.
            If RadioButton1.Checked Then strSql = "Select * From Insuremoney Where Roomcode  Like " & strSeekParam & " "
            If RadioButton2.Checked Then strSql = "Select * From Insuremoney Where Arcarddoc Like " & strSeekParam & " "
            If RadioButton3.Checked Then strSql = "Select * From Insuremoney Where Docidcard  Like " & strSeekParam & " "
            If RadioButton4.Checked Then strSql = "Select * From Insuremoney Where Docname Like " & strSeekParam & " "
            If RadioButton5.Checked Then strSql = "Select * From Insuremoney Where Docno Like " & strSeekParam & " "
            If RadioButton6.Checked Then strSql = "Select * From Insuremoney Where Doccode  Like " & strSeekParam & " "
            ' Both dates are cut to the day, so the range covers whole days from the begin date
            ' through the end date.
            strSql = strSql & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            ' A doctype label of "O" limits the results to rows whose Payinsure is greater than
            ' zero.
            If LbDoctype.Text = "O" Then
                strSql = strSql & " And Payinsure>0 "
            End If
            strSql = strSql & " Order By Days,Docno,Roomcode,Arcarddoc "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            ' Wrapping the text in % gives a contains match; for example, "A1" becomes "%A1%" and
            ' matches "RA12", and empty text matches every row in the date range.
            myAdapter.SelectCommand.Parameters.AddWithValue(strSeekParam, "%" & TxtSeek.Text & "%")

            Dim DS As New DataSet
            myAdapter.Fill(DS, "Insuremoney") 'fill ข้อมูลใน grid
            Me.GridControl.DataSource = DS.Tables("Insuremoney") 'ให้ GridControl เท่ากับ Dataset
            myConn.Close()
        Catch myException As Exception
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        ' Both dates default to today, so a search run right after clearing only returns rows
        ' dated today.
        TxtBeginday.DateTime = Date.Now.Date
        TxtEndday.DateTime = Date.Now.Date
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Call Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' With an empty grid nothing is stored and the form still closes, so the caller gets an
        ' empty string.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Call Me.Close()

    End Sub

    Private Sub Frm_seekinsuremoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down both simulate Tab to move focus forward, and Up sends Shift+Tab to
            ' move it back.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            Call SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then '// กด Ctrl และ L พร้อมกัน
            ' The language editor is not offered when myVersion is "SS".
            If myVersion <> "SS" Then
                ' This reuses the shared parameter to pass this form's name to Frm_language.
                ' It is cleared again once that dialog closes.
                myFormParameterStrA = Me.Name
                Dim myForm As New Frm_language
                myForm.Location = New Point(myScreenX, myScreenY) 'กำหนดจุดที่จะโชว์ ฟอร์ม
                myForm.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If

    End Sub
    Private Sub Frm_seekinsuremoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so the focused control does not also process the
        ' key whose Tab move KeyDown already handled.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
End Class
