' Search dialog for deposit-money records: the user picks one field with a radio button, types
' text and a date range, and matching rows fill the grid. On load it builds and applies the
' language file, resets the inputs, clears the shared return value, and searches at once when
' mySeekauto is "Y". SeekData picks the connection and adapter classes from myDatabasetype, builds
' the query, and binds the result table to the grid. Double-clicking a row puts its Docno in
' myFormParameterStrA and closes the form, so the caller reads that value after the dialog ends.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Media
Imports System.Windows.Forms.MessageBox

Public Class Frm_seekdepositmoney
    ''' <summary>
    ''' Default error prefix; SetLanguage replaces it with a translated text when the language file
    ''' has a MSG,ERR record, and SeekData puts it before each exception message.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekdepositmoney_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)  'สร้าง ภาษา
        Call SetLanguage() 'โหลดภาษา
        Call ClearText()   'ล้างหน้าฟอร์ม
        ' Emptied so a caller sees an empty value unless a row is later double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then Call SeekData()
    End Sub

#Region "ซอพแลงเกวต"
    Sub SetLanguage()   'ซอพแลงเกวต
        Dim vFile As String
        Dim vAns() As String
        Dim vStrx As String
        Dim vRec As String
        ' One language file per form, named after the form; if it is missing the designer texts
        ' stay.
        vFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(vFile) Then
            Exit Sub
        End If

        Using strReader = File.OpenText(vFile)
            vStrx = strReader.ReadLine()
            While Not vStrx Is Nothing
                ' Each line is comma-separated, and its first field is the record kind that picks
                ' the helper that applies it.
                vAns = Split(vStrx, ",")
                vRec = Trim(vAns(0))
                If vRec = "LAB" Or vRec = "BTN" Or vRec = "CHB" Or vRec = "TOT" Or vRec = "GRB" Or vRec = "TAB" Then ShowLangText(Me, TabControl, ToolTip, vAns)
                If vRec = "RBT" Then ShowLangRadio(Me, TabControl, vAns)
                If vRec = "CMB" Then ShowLangCombo(Me, TabControl, vAns)
                If vRec = "FRM" Then ShowLangForm(Me, vAns)
                If vRec = "TST" Or vRec = "TSP" Then ShowLangToolStrip(Me, vAns)
                If vRec = "GRD" Then ShowLangGrid(Me, GridView, vAns)
                If vRec = "MSG" Then
                    If vAns(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(vAns(1), vAns)
                    End If
                End If
                vStrx = strReader.ReadLine()
                ' At end of file ReadLine returns Nothing and Trim makes that an empty string, so
                ' this ends the loop; it also stops at the first blank line, so later records are
                ' not read.
                If Trim(vStrx).Length = 0 Then
                    Exit While
                End If
            End While
            strReader.Close()
        End Using
    End Sub

#End Region
    'SEEK DATA
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub
    Private Sub SeekData()

        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value keeps whatever connection
        ' myConn already holds.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        Dim vSql As String = ""
        Dim dsr As DataSet

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn  'เปิดเชื่อฐาน
                .Open()
            End With

            Dim vParam As String = "@Seek"
            ' OleDb only takes positional "?" markers, so the parameter added below under the name
            ' "@Seek" is matched by position there.
            If myDatabasetype = 0 Then vParam = "?"
            ' ClearText checks RadioButton1, so a fresh form searches by Roomcode.
            If RadioButton1.Checked = True Then vSql = "Select * From Depositmoney Where Roomcode  Like " & vParam & " "
            If RadioButton2.Checked = True Then vSql = "Select * From Depositmoney Where Arcarddoc Like " & vParam & " "
            If RadioButton3.Checked = True Then vSql = "Select * From Depositmoney Where Docidcard  Like " & vParam & " "
            If RadioButton4.Checked = True Then vSql = "Select * From Depositmoney Where Docname Like " & vParam & " "
            If RadioButton5.Checked = True Then vSql = "Select * From Depositmoney Where Docno Like " & vParam & " "
            If RadioButton6.Checked = True Then vSql = "Select * From Depositmoney Where Doccode  Like " & vParam & " "

            ' The dates go into the text through SeekDate rather than as parameters. Between
            ' includes both ends, so with both pickers on today only rows dated today match.
            vSql &= " And Days Between " & SeekDate(CDate(TxtBeginday.DateTime.Date)) & " And  " & SeekDate(CDate(TxtEndday.DateTime.Date)) & " "
            vSql &= " Order By Days,Docno,Roomcode,Arcarddoc "
            'เรียกข้อมูลจากตาราง
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(vSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(vSql, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(vSql, myConn)
            End Select
            ' The % wildcards on both sides give a contains match, e.g. "12" finds "A120"; empty
            ' text leaves only the date filter in effect, apart from rows whose chosen column is
            ' NULL.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")

            dsr = New DataSet
            myAdapter.Fill(dsr, "Depositmoney")
            Me.GridControl.DataSource = dsr.Tables("Depositmoney")
            ' The connection is closed on both the success and the error path.
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ' <<< TOOLBAR >>> 

    'CLEAR
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()  'ล้าง
    End Sub
    Private Sub ClearText()
        TxtSeek.Text = ""
        ' Both range ends default to today.
        TxtBeginday.DateTime = Date.Now().Date
        TxtEndday.DateTime = Date.Now().Date
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    'EXIT
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()  'ปิดฟอร์ม
    End Sub

    Private Sub GridView_DoubleClick(sender As Object, e As EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' Takes Docno from the focused row; with an empty grid the form still closes and the
            ' value stays empty.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekdepositmoney_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move focus forward a field, Up moves it back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If (e.KeyCode = Keys.F4) Then
            Call ClearText()  'ล้าง
        End If

        If (e.KeyCode = Keys.F7) Then
            Call SeekData() ' ค้น
        End If

        If (e.KeyCode = Keys.F9) Then
            Me.Close() 'ออก
        End If

        ' Ctrl+L opens the language editor for this form, passing the form name through the shared
        ' parameter and clearing it afterwards; it is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim vFrm As New Frm_language
            vFrm.Location = New Point(myScreenX, myScreenY)
            vFrm.ShowDialog()
            myFormParameterStrA = ""
        End If
    End Sub

    Private Sub Frm_seekdepositmoney_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Swallows the Enter character so that only the Tab sent from KeyDown acts on it.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

End Class
