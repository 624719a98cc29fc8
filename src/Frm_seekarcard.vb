' Lets the user search Arcardhead records by one chosen column, optionally narrowed by document
' group, contract date range and card status, and hands the chosen row back through shared
' globals. On load the form applies language text and resets its inputs, which also fills the
' group list from the Groupdoc table. It runs a search at once when mySeekauto is "Y". SeekData
' builds a parameterised query for whichever provider myDatabasetype selects and binds the result
' to the grid. Double-clicking a row stores its Arcarddoc and Roomcode in myFormParameterStrA and
' myFormParameterStrB before closing; closing any other way leaves myFormParameterStrA empty.
Imports System
Imports System.Data.DataSet
Imports System.Data
Imports System.IO
Imports System.Math
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.PowerPacks

Public Class Frm_seekarcard
    ''' <summary>
    ''' Prefix for every error message box; a MSG line of kind ERR in the language file replaces it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekarcard_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()

        Call ClearText()
        ' Cleared so a caller that reads it after the form closes sees an empty value unless a row
        ' was double-clicked.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then
            Call SeekData()
        End If
    End Sub
    Public Sub SetLanguage()
        ' The language file is named after the form; when it is absent the method exits before
        ' touching anything, so the designer text and combo items stay as they are.
        Dim mmPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(mmPath) Then
            Exit Sub
        End If
        ComboCardstatus.Items.Clear()
        Using objReader As StreamReader = System.IO.File.OpenText(mmPath)
            Dim sContents As String
            Dim sData() As String
            Dim tType As String
            sContents = objReader.ReadLine()
            While Not sContents Is Nothing
                sData = Split(sContents, ",")
                tType = Trim(sData(0))
                ' The first comma-separated field is a type code that picks which helper applies
                ' the rest of the line.
                If tType = "LAB" Or tType = "BTN" Or tType = "CHB" Or tType = "TOT" Or tType = "GRB" Or tType = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, sData)
                End If
                If tType = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, sData)
                End If
                If tType = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, sData)
                End If
                If tType = "FRM" Then
                    Call ShowLangForm(Me, sData)
                End If
                If tType = "TST" Or tType = "TSP" Then
                    Call ShowLangToolStrip(Me, sData)
                End If
                If tType = "GRD" Then
                    Call ShowLangGrid(Me, GridView, sData)
                End If
                If tType = "MSG" Then
                    If sData(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(sData(1), sData)

                    End If
                End If
                sContents = objReader.ReadLine()
                ' Reading stops at end of file or at the first blank line, since Trim of Nothing
                ' gives an empty string; any lines after a blank line are ignored.
                If Trim(sContents).Length = 0 Then
                    Exit While
                End If
            End While
            objReader.Close()
        End Using
    End Sub
    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub
    Private Function AddParam(ByVal values As List(Of String), ByVal value As String) As String
        values.Add(value)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@p" & (values.Count - 1)
    End Function
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim dbSql As String
        Dim mValues As New List(Of String)
        ' Wrapping the text in % makes Like match it anywhere in the column; "12" becomes "%12%",
        ' and an empty box matches every non-null value.
        Dim mSeek As String = "%" & TxtSeek.Text & "%"
        dbSql = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Each radio button chooses the searched column; the address option checks both
            ' address lines against the same pattern.
            If RadioButton1.Checked = True Then
                dbSql = "Select * From Arcardhead Where Roomcode  Like " & AddParam(mValues, mSeek) & " "
            End If
            If RadioButton2.Checked = True Then
                dbSql = "Select * From Arcardhead Where Arcarddoc Like " & AddParam(mValues, mSeek) & " "
            End If
            If RadioButton3.Checked = True Then
                dbSql = "Select * From Arcardhead Where Docidcard  Like " & AddParam(mValues, mSeek) & " "
            End If
            If RadioButton4.Checked = True Then
                dbSql = "Select * From Arcardhead Where Docname Like " & AddParam(mValues, mSeek) & " "
            End If
            If RadioButton5.Checked = True Then
                dbSql = "Select * From Arcardhead Where (Docaddr1 Like " & AddParam(mValues, mSeek) & " Or Docaddr2 Like " & AddParam(mValues, mSeek) & ") "
            End If
            If RadioButton6.Checked = True Then
                dbSql = "Select * From Arcardhead Where Doccode  Like " & AddParam(mValues, mSeek) & " "
            End If
            ' Index 0 is the blank entry added by SetGroupdoc, meaning no group filter.
            If ComboGroupdoc.SelectedIndex > 0 Then
                dbSql &= "And Groupdoc=" & AddParam(mValues, GetGroupdoc()) & " "
            End If
            If ChkDate.Checked = True Then
                ' Dates go into the SQL text through SeekDate rather than as parameters, so they
                ' add nothing to mValues and do not shift the placeholder numbering.
                dbSql &= " And Contractday Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            ' Only the first character of the status combo text is compared, so each item text
            ' must start with the stored status code.
            dbSql &= " And Cardstatus =" & AddParam(mValues, Mid(ComboCardstatus.Text, 1, 1)) & " "
            dbSql &= " Order By Roomcode,Arcarddoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(dbSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(dbSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(dbSql, myConn)
            End Select
            ' Names follow AddParam's numbering; under OleDb the names are ignored and values bind
            ' in list order.
            For i As Integer = 0 To mValues.Count - 1
                myAdapter.SelectCommand.Parameters.AddWithValue("@p" & i, mValues(i))
            Next i
            Dim ds As New DataSet
            myAdapter.Fill(ds, "Arcardhead")
            ' The grid's columns come from this table, and the double-click handler reads
            ' Arcarddoc and Roomcode from it by name.
            GridControl.DataSource = ds.Tables("Arcardhead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Restores defaults: empty search text, both dates set to today and disabled, the first
    ''' status, the first column option and a reloaded group list.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtBeginday.DateTime = Date.Now.Date
        TxtEndday.DateTime = Date.Now.Date
        TxtBeginday.Enabled = False
        TxtEndday.Enabled = False
        ChkDate.Checked = False
        ComboCardstatus.SelectedIndex = 0
        RadioButton1.Checked = True
        Call SetGroupdoc()
        TxtSeek.Focus()
    End Sub
    Private Sub BtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        Call SetGroupdoc()
    End Sub
    ''' <summary>
    ''' Reloads the group list from the Groupdoc table, each item written as code, " = ",
    ''' description; GetGroupdoc relies on that format to recover the code.
    ''' </summary>
    Private Sub SetGroupdoc()
        Dim sStmt As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            sStmt = "Select * From Groupdoc Order by Groupdoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sStmt
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            ComboGroupdoc.Items.Clear()
            ' The blank first item stands for any group; SeekData only filters when a later item
            ' is selected. Because it is always present, the selection reset below always returns
            ' to it.
            ComboGroupdoc.Items.Add("")

            Do While mySqldr.Read()
                ComboGroupdoc.Items.Add(mySqldr.Item("Groupdoc") & " = " & mySqldr.Item("Groupdocdes"))
            Loop
            mySqldr.Close()
            myConn.Close()


            If ComboGroupdoc.Items.Count > 0 Then
                ComboGroupdoc.SelectedIndex = 0
            End If


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns the group code from the selected item by cutting the text before the " = "
    ''' separator. The loop runs backwards and overwrites mydata at each "=", so the earliest "="
    ''' wins. Example: "A01 = Sales" has "=" at position 5, giving Mid(text, 1, 3) = "A01". Text
    ''' with no "=", such as the blank item, yields an empty string.
    ''' </summary>
    Function GetGroupdoc() As String
        Dim i As Integer = 0
        Dim mydata As String = ""

        For i = ComboGroupdoc.Text.Length - 1 To 1 Step -1
            If Mid(ComboGroupdoc.Text, i, 1) = "=" Then

                mydata = Mid(ComboGroupdoc.Text, 1, i - 2)
            End If
        Next i
        Return mydata
    End Function
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            ' Values are left in shared globals for the form that opened this one; with an empty
            ' grid the form closes without setting them.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Arcarddoc")
            myFormParameterStrB = GridView.GetFocusedRowCellValue("Roomcode")
        End If
        Me.Close()
    End Sub
    Private Sub Frm_seekarcard_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move focus forward, Up moves it back, F4 clears, F7 searches and F9
        ' closes.
        If e.KeyCode = Keys.Enter Then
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
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor for this form unless myVersion is "SS"; the form
            ' name is passed through myFormParameterStrA and cleared once the dialog returns.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmxLanguage As New Frm_language
                FrmxLanguage.Location = New Point(myScreenX, myScreenY)
                FrmxLanguage.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_seekarcard_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character handled so it is not processed further after KeyDown has
        ' already moved focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ChkDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkDate.CheckedChanged
        ' Date pickers are editable only while the date filter is on, matching how SeekData
        ' ignores them otherwise.
        If ChkDate.Checked = True Then
            TxtBeginday.Enabled = True
            TxtEndday.Enabled = True
        Else
            TxtBeginday.Enabled = False
            TxtEndday.Enabled = False
        End If
    End Sub

End Class
