' A lookup form that searches the Bookcode table by description or by code and hands the chosen
' code back through the shared myFormParameterStrA. Loading applies translated captions, clears
' the input, resets the return value, and searches at once when mySeekauto is "Y". SeekData picks
' a connection and adapter from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), runs one
' parameterised LIKE query, and binds the result to the grid. Double-clicking a row stores its
' Bookcode and closes the form; function keys repeat the toolbar actions.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class Frm_seekbookcode
    ''' <summary>
    ''' Default prefix put before exception text in error boxes; SetLanguage replaces it when the
    ''' language file has a MSG,ERR line.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekbookcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()
        ' Reset so a caller reading this after the form closes gets an empty string unless a row
        ' was double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then Call SeekData()
    End Sub
    Public Sub SetLanguage()
        Dim mFilename As String
        Dim MyStr As String = ""
        Dim MyArr() As String
        Dim MyStrOb As String

        ' Each form has its own language file named after the form; if it is missing, the designer
        ' captions stay.
        mFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFilename) Then Exit Sub
        Using MyFile As StreamReader = File.OpenText(mFilename)
            MyStr = MyFile.ReadLine
            Do While MyStr IsNot Nothing
                ' Each line is comma-separated, and its first field tags the kind of control it
                ' targets.
                MyArr = Split(MyStr, ",")
                MyStrOb = Trim(MyArr(0))
                If MyStrOb = "LAB" Or MyStrOb = "BTN" Or MyStrOb = "CHB" Or MyStrOb = "TOT" Or MyStrOb = "GRB" Or MyStrOb = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, MyArr)
                End If
                If MyStrOb = "RBT" Then Call ShowLangRadio(Me, TabControl, MyArr)
                If MyStrOb = "CMB" Then Call ShowLangCombo(Me, TabControl, MyArr)
                If MyStrOb = "FRM" Then Call ShowLangForm(Me, MyArr)
                If MyStrOb = "TST" Or MyStrOb = "TSP" Then Call ShowLangToolStrip(Me, MyArr)
                If MyStrOb = "GRD" Then Call ShowLangGrid(Me, GridView, MyArr)
                If MyStrOb = "MSG" Then
                    If MyArr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(MyArr(1), MyArr)
                    End If
                End If
                MyStr = MyFile.ReadLine
                ' Reading stops at the first blank line. Trim of Nothing gives an empty string, so
                ' end of file also exits here.
                If Trim(MyStr).Length = 0 Then Exit Do
            Loop
            MyFile.Close()
        End Using
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Call Me.Close()
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub
    Private Sub SeekData()
        ' Any other myDatabasetype value leaves myConn as it was.
        If myDatabasetype = 0 Then myConn = New OleDbConnection
        If myDatabasetype = 1 Then myConn = New SqlConnection
        If myDatabasetype = 2 Then myConn = New MySqlConnection

        Dim mySql As String = ""
        Dim myDset As DataSet
        Dim mySeekParam As String = "@Seek"
        ' OleDb binds by position with "?", so the name given to AddWithValue below does not
        ' matter there; the other two providers bind by the name @Seek.
        If myDatabasetype = 0 Then mySeekParam = "?"
        '====================================================
        If RadioButton1.Checked = True Then
            ' ClearText checks RadioButton1, so one of the two queries is normally chosen; with an
            ' empty mySql the Fill fails and the Catch block reports it.
            mySql = "Select * From Bookcode Where Bookdes Like " & mySeekParam & " Order By Bookcode"
        End If
        If RadioButton2.Checked = True Then
            mySql = "Select * From Bookcode Where Bookcode Like " & mySeekParam & " Order By Bookcode"
        End If
        Try
            With myConn
                ' myConn is shared, so it may still be open from earlier use; closing it first
                ' lets the connection string be reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If myDatabasetype = 0 Then
                myAdapter = New OleDbDataAdapter
                Dim myOleCommand As New OleDbCommand(mySql, myConn)
                ' Wrapping the text in % on both sides matches it anywhere, e.g. "12" finds
                ' "A120"; an empty box matches every non-null value.
                myOleCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                myAdapter.SelectCommand = myOleCommand
            End If
            If myDatabasetype = 1 Then
                myAdapter = New SqlDataAdapter
                Dim mySqlCommand As New SqlCommand(mySql, myConn)
                mySqlCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                myAdapter.SelectCommand = mySqlCommand
            End If
            If myDatabasetype = 2 Then
                myAdapter = New MySqlDataAdapter
                Dim myMySqlCommand As New MySqlCommand(mySql, myConn)
                myMySqlCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                myAdapter.SelectCommand = myMySqlCommand
            End If
            myDset = New DataSet
            ' The table name given here is the key used on the next line to bind the grid.
            myAdapter.Fill(myDset, "Bookcode")
            GridControl.DataSource = myDset.Tables("Bookcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
        '====================================================
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    Private Sub ClearText()
        TxtSeek.Text = ""
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' With no rows the form still closes, leaving the return value empty.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Bookcode")
        End If
        Call Me.Close()
    End Sub
    Private Sub Frm_seekacccode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter and Down move focus forward like Tab, and Up moves it back.
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Windows.Forms.Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Windows.Forms.Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Windows.Forms.Keys.F4 Then
            Call ClearText()
            Exit Sub
        End If
        If e.KeyCode = Windows.Forms.Keys.F7 Then
            Call SeekData()
            Exit Sub
        End If
        If e.KeyCode = Windows.Forms.Keys.F9 Then
            Call Me.Close()
            Exit Sub
        End If
        ' Ctrl+L opens the language editor only when myVersion is "SN". The form name goes through
        ' myFormParameterStrA and is cleared after the dialog closes.
        If e.Control And e.KeyCode = Windows.Forms.Keys.L Then
            If myVersion = "SN" Then
                myFormParameterStrA = Me.Name
                Dim frm2 As New Frm_language
                frm2.Location = New Point(myScreenX, myScreenY)
                frm2.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If

    End Sub

    Private Sub Frm_seekacccode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character handled so it is not processed again after KeyDown has already
        ' moved focus.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
End Class
