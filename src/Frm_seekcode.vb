Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO

''' <summary>
''' The seek dialog of a table, by name or by code; a double-clicked row hands its code back to the
''' caller in myFormParameterStrA. Frm_seekapcode, Frm_seekarcode, Frm_seekpersoncode and
''' Frm_seekacccode inherit it, each naming its table and columns in SetSeekTable and adding its
''' grid columns with AddColumn.
''' </summary>
Public Class Frm_seekcode
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mTable As String = ""
    Private mCodefield As String = ""
    Private mNamefield As String = ""
    ''' <summary>A column that the rows must also equal FilterValue in; no filter while FilterValue is empty.</summary>
    Protected mFilterfield As String = ""

    ''' <summary>Called by the constructor of each dialog: its name, title, table, code column and name column.</summary>
    Protected Sub SetSeekTable(ByVal mFormname As String, ByVal mTitle As String, ByVal mTablename As String, ByVal mCode As String, ByVal mName As String)
        Me.Name = mFormname
        Me.Text = mTitle
        mTable = mTablename
        mCodefield = mCode
        mNamefield = mName
    End Sub
    ''' <summary>Adds a read-only grid column for the field mField, after the columns added before it.</summary>
    Protected Function AddColumn(ByVal mField As String, ByVal mCaption As String, ByVal mWidth As Integer) As DevExpress.XtraGrid.Columns.GridColumn
        Dim mColumn As New DevExpress.XtraGrid.Columns.GridColumn
        mColumn.Name = mField
        GridView.Columns.Add(mColumn)
        mColumn.Caption = mCaption
        mColumn.FieldName = mField
        mColumn.OptionsColumn.AllowEdit = False
        mColumn.OptionsColumn.AllowFocus = False
        mColumn.Visible = True
        mColumn.VisibleIndex = GridView.Columns.Count - 1
        mColumn.Width = mWidth
        Return mColumn
    End Function
    ''' <summary>The value of the mFilterfield filter; "" lists every row.</summary>
    Protected Overridable Function FilterValue() As String
        Return ""
    End Function

    Private Sub Frm_seekcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()
        ' Cleared so the caller reads an empty code unless a row is double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then Call SeekData()
    End Sub
    Public Overridable Sub SetLanguage()
        Dim mFilename As String
        Dim MyStr As String = ""
        Dim MyArr() As String
        Dim MyStrOb As String

        mFilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mFilename) Then Exit Sub
        Using MyFile As StreamReader = File.OpenText(mFilename)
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
        Dim myFilterParam As String = "@Filter"
        Dim myFilter As String = FilterValue()
        ' OleDb binds "?" by position: @Seek is added first, then @Filter; SqlClient and MySQL
        ' bind the names.
        If myDatabasetype = 0 Then
            mySeekParam = "?"
            myFilterParam = "?"
        End If
        '====================================================
        If RadioButton1.Checked = True Then
            mySql = "Select * From " & mTable & " Where " & mNamefield & " Like " & mySeekParam & " "
        End If
        If RadioButton2.Checked = True Then
            mySql = "Select * From " & mTable & " Where " & mCodefield & " Like " & mySeekParam & " "
        End If
        If myFilter.Length > 0 Then
            mySql &= "And " & mFilterfield & " = " & myFilterParam & " "
        End If
        mySql &= "Order By " & mCodefield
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
                If myFilter.Length > 0 Then myOleCommand.Parameters.AddWithValue("@Filter", myFilter)
                myAdapter.SelectCommand = myOleCommand
            End If
            If myDatabasetype = 1 Then
                myAdapter = New SqlDataAdapter
                Dim mySqlCommand As New SqlCommand(mySql, myConn)
                mySqlCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                If myFilter.Length > 0 Then mySqlCommand.Parameters.AddWithValue("@Filter", myFilter)
                myAdapter.SelectCommand = mySqlCommand
            End If
            If myDatabasetype = 2 Then
                myAdapter = New MySqlDataAdapter
                Dim myMySqlCommand As New MySqlCommand(mySql, myConn)
                myMySqlCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                If myFilter.Length > 0 Then myMySqlCommand.Parameters.AddWithValue("@Filter", myFilter)
                myAdapter.SelectCommand = myMySqlCommand
            End If
            myDset = New DataSet
            myAdapter.Fill(myDset, mTable)
            GridControl.DataSource = myDset.Tables(mTable)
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

    Protected Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' The chosen code goes back to the caller through myFormParameterStrA.
            myFormParameterStrA = GridView.GetFocusedRowCellValue(mCodefield)
        End If
        Call Me.Close()
    End Sub
    Private Sub Frm_seekcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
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

    Private Sub Frm_seekcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the character is dropped.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
End Class
