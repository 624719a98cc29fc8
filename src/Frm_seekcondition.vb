' Lets the user search condition header records by description or by code and hand the chosen code
' back through the shared variable myFormParameterStrA. On load the form builds its language file,
' applies translated captions, resets the inputs and may search at once. SeekData picks the
' provider from myDatabasetype, builds a LIKE query with a bound parameter, and fills the grid.
' Double-clicking a row stores its Conditioncode and closes the form. Keyboard shortcuts run the
' same clear, search and close steps as the toolbar.
Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns

Public Class Frm_seekcondition
    ''' <summary>
    ''' Default prefix for database error messages, replaced by the translated text when the
    ''' language file has an MSG line whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekcondition_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        '-------------------------------------------------------------------------------
        '  Language Process
        '-------------------------------------------------------------------------------
        SetLanguage()
        '-------------------------------------------------------------------------------
        ClearText()
        ' The auto search runs only when the caller passed no parameter and mySeekauto is "Y". The
        ' parameter is then cleared, so a caller reading it after the form closes gets an empty
        ' string unless a row was picked.
        If myFormParameterStrA = "" Then
            If mySeekauto = "Y" Then
                SeekData(LbChktype.Text)
            End If
        End If
        myFormParameterStrA = ""
    End Sub
    Public Sub SetLanguage()
        ' The file is comma-separated. The first field is a tag that selects which helper applies
        ' the rest of the line. With no file, the designer captions are kept.
        Dim myFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(myFileName) Then
            Exit Sub
        End If
        Using myReader As StreamReader = File.OpenText(myFileName)
            Dim myLine As String
            Dim mySplited() As String
            Dim myData As String
            myLine = myReader.ReadLine()
            While Not (myLine Is Nothing)
                mySplited = Split(myLine, ",")
                myData = Trim$(mySplited(0))
                If myData = "LAB" Or myData = "BTN" Or myData = "CHB" Or myData = "TOT" Or myData = "GRB" Or myData = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mySplited)
                End If
                If myData = "RBT" Then
                    ShowLangRadio(Me, TabControl, mySplited)
                End If
                If myData = "CMB" Then
                    ShowLangCombo(Me, TabControl, mySplited)
                End If
                If myData = "FRM" Then
                    ShowLangForm(Me, mySplited)
                End If
                If myData = "TST" Or myData = "TSP" Then
                    ShowLangToolStrip(Me, mySplited)
                End If
                If myData = "GRD" Then
                    ShowLangGrid(Me, GridView, mySplited)
                End If
                If myData = "MSG" Then
                    ' Only MSG lines with the ERR key change the error prefix. Other message keys
                    ' are ignored here.
                    If mySplited(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mySplited(1), mySplited)
                    End If
                End If
                myLine = myReader.ReadLine()
                ' Reading stops at the first blank line. At end of file ReadLine returns Nothing,
                ' which Trim$ turns into an empty string, so the same test also ends the loop.
                If Trim$(myLine).Length = 0 Then Exit While
            End While
            myReader.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData(LbChktype.Text)
    End Sub
    Public Sub SeekData(ByVal mType As String)
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDataset As DataSet
        Dim mysql As String = ""
        ' OleDb binds parameters by position with a "?" placeholder. SqlClient and MySQL bind by
        ' the name @SeekText. The same string is used both in the SQL text and as the parameter
        ' name.
        Dim mySeekParam As String = If(myDatabasetype = 0, "?", "@SeekText")
        ' The search text is wrapped in wildcards, so "AB" becomes "%AB%" and matches any value
        ' containing AB.
        Dim mySeekValue As String = "%" & TxtSeek.Text & "%"
        If RadioButton1.Checked = True Then
            mysql = "Select * From Conditionhead Where Conditiondes Like " & mySeekParam & " "
            ' A type of "W" limits results to Conditiontype '1' and "E" limits them to '2'. Any
            ' other value returns every type.
            If mType = "W" Then
                mysql = mysql & "  And Conditiontype='1' "
            ElseIf mType = "E" Then
                mysql = mysql & "  And Conditiontype='2' "
            End If
            mysql = mysql & " Order By Conditioncode "
        End If
        If RadioButton2.Checked = True Then
            mysql = "Select * From Conditionhead Where Conditioncode Like " & mySeekParam & " "
            If mType = "W" Then
                mysql = mysql & "  And Conditiontype='1' "
            ElseIf mType = "E" Then
                mysql = mysql & "  And Conditiontype='2' "
            End If
            mysql = mysql & "  Order By Conditioncode "
        End If
        Try
            ' The shared connection is closed first if it is still open, so its connection string
            ' can be replaced before reopening.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    Dim myOleCommand As New OleDbCommand((mysql), CType(myConn, OleDbConnection))
                    myOleCommand.Parameters.AddWithValue(mySeekParam, mySeekValue)
                    myAdapter.SelectCommand = myOleCommand
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    Dim mySqlCommand As New SqlCommand((mysql), CType(myConn, SqlConnection))
                    mySqlCommand.Parameters.AddWithValue(mySeekParam, mySeekValue)
                    myAdapter.SelectCommand = mySqlCommand
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim myMySqlCommand As New MySqlCommand((mysql), CType(myConn, MySqlConnection))
                    myMySqlCommand.Parameters.AddWithValue(mySeekParam, mySeekValue)
                    myAdapter.SelectCommand = myMySqlCommand
            End Select
            myDataset = New DataSet
            ' The result goes into a new DataSet under the table name Conditionhead. The grid is
            ' then bound to that table, so each search replaces the previous result.
            myAdapter.Fill(myDataset, "Conditionhead")
            GridControl.DataSource = myDataset.Tables("Conditionhead")
            myConn.Close()
        Catch ex As Exception
            ' Any failure while opening or querying is shown after the error prefix, and the
            ' connection is closed.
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
            ' The focused row's code becomes the form's result. With no rows, the form still
            ' closes and the result stays as set at load.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Conditioncode")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekcondition_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down arrow move focus forward and Up arrow moves it back. F4 clears, F7
        ' searches and F9 closes.
        If e.KeyCode = 13 Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = 40 Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = 38 Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = 115 Then
            ClearText()
        ElseIf e.KeyCode = 118 Then
            SeekData(LbChktype.Text)
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The form name is passed to the language dialog through the shared parameter only
                ' while that dialog is open. It is cleared afterwards so it is not taken for a
                ' selected code.
                myFormParameterStrA = Me.Name
                Dim my_Language As New Frm_language
                my_Language.Location = New System.Drawing.Point(myScreenX, myScreenY)
                my_Language.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekcondition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled after KeyDown has already turned Enter into a Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
End Class
