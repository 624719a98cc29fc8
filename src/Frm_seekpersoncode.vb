Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO

Public Class Frm_seekpersoncode
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekpersoncode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()
        ' Cleared so the caller reads an empty code unless a row is double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then Call SeekData()
    End Sub
    Public Sub SetLanguage()
        Dim mFileame As String
        Dim MyStr As String = ""
        Dim MyArr() As String
        Dim MyStrOb As String

        mFileame = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFileame) Then Exit Sub
        Using MyFile As StreamReader = File.OpenText(mFileame)
            MyStr = MyFile.ReadLine
            Do While MyStr IsNot Nothing
                MyArr = Split(MyStr, ",")
                MyStrOb = Trim(MyArr(0))
                If MyStrOb = "LAB" Or MyStrOb = "BTN" Or MyStrOb = "CHB" Or MyStrOb = "TOT" Or MyStrOb = "GRB" Or MyStrOb = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, MyArr)
                End If
                If MyStrOb = "RBT" Then Call ShowLangRadio(Me, TabControl, MyArr)
                If MyStrOb = "FRM" Then Call ShowLangForm(Me, MyArr)
                If MyStrOb = "TST" Or MyStrOb = "TSP" Then Call ShowLangToolStrip(Me, MyArr)
                If MyStrOb = "GRD" Then Call ShowLangGrid(Me, GridView, MyArr)
                If MyStrOb = "MSG" Then
                    If MyArr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(MyArr(1), MyArr)
                    End If
                End If
                MyStr = MyFile.ReadLine
                ' A blank line or the end of the file ends the read.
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
        If myDatabasetype = 0 Then myConn = New OleDbConnection
        If myDatabasetype = 1 Then myConn = New SqlConnection
        If myDatabasetype = 2 Then myConn = New MySqlConnection

        Dim mySql As String = ""
        Dim myDset As DataSet
        Dim mySeekParam As String = "@Seek"
        ' OleDb binds "?" by position; SqlClient and MySQL bind the @Seek name.
        If myDatabasetype = 0 Then mySeekParam = "?"
        '====================================================
        If RadioButton1.Checked = True Then
            mySql = "Select * From Personcode Where Personname Like " & mySeekParam & " "
        End If
        If RadioButton2.Checked = True Then
            mySql = "Select * From Personcode Where Personcode Like " & mySeekParam & " "
        End If
        mySql &= "Order By Personcode"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If myDatabasetype = 0 Then
                myAdapter = New OleDbDataAdapter
                Dim myOleCommand As New OleDbCommand(mySql, myConn)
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
            myAdapter.Fill(myDset, "Personcode")
            GridControl.DataSource = myDset.Tables("Personcode")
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
        If GridView.RowCount > 0 Then
            ' The chosen code goes back to the caller through myFormParameterStrA.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Personcode")
        End If
        Call Me.Close()
    End Sub
    Private Sub Frm_seekpersoncode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is on: Enter and Down move to the next control, Up to the previous one.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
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
        If e.Control And e.KeyCode = Windows.Forms.Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm2 As New Frm_language
                frm2.Location = New Point(myScreenX, myScreenY)
                frm2.ShowDialog()
                ' The language form's name is not a code: the caller must not read it back.
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_seekpersoncode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the character is dropped.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
End Class
