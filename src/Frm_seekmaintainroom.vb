' Provides a search window over the Maintainroom table that lets the user pick a document number
' and hand it back to the calling form through the shared myFormParameterStrA. On load, the form
' applies the language file and resets its inputs; it runs a search at once when mySeekauto is
' "Y". SeekData builds one query from the checked radio button and the status combo, then binds
' the result to the grid. The four radio handlers toggle between date-range inputs and the
' free-text TxtSeek box. A double-click on a row stores its Docno and closes the form.
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report.Chart
Imports DevExpress.XtraGrid.Columns

Public Class Frm_seekmaintainroom
    ''' <summary>
    ''' Prefix placed before the exception text in the search error box; a language-file MSG line
    ''' tagged ERR can replace it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekmaintainroom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()

        ' Both shared parameters are blanked first, so a caller that reads myFormParameterStrA
        ' after the form closes without a row being picked gets an empty string.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        If mySeekauto = "Y" Then Call SeekData()

    End Sub
    ''' <summary>
    ''' Reads the form's .ns language file line by line and sends each comma-separated line to a
    ''' helper chosen by the object tag in its first field.
    ''' </summary>
    Sub SetLanguage()
        Dim filename As String
        filename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(filename) Then
        Else
            ' The status combo is emptied only when the language file exists, before any CMB line
            ' is applied.
            ComboMaintainstatus.Items.Clear()
            Using sr As IO.StreamReader = IO.File.OpenText(filename)
                Dim s As String
                Dim fld() As String
                Dim obj1 As String
                '-----------------------------------------------------------------------
                s = sr.ReadLine                                                         'Read Line File ใส่ตัวแปร s
                Do Until s Is Nothing                                                   'อ่านไฟล์เรื่อยๆ จนกว่าจะถึงจุดสิ้นสุด
                    fld = Split(s, ",")                                                 'แยกสตริงเป็นช่องๆ ตามเครื่องหมาย , ใส่ตัวแปร Array
                    obj1 = Trim(fld(0))                                                 'ช่องที่ 1 เป็น Object
                    Select Case obj1
                        Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                            Call ShowLangText(Me, TabControl, ToolTip, fld)
                        Case "RBT"
                            Call ShowLangRadio(Me, TabControl, fld)
                        Case "CMB"
                            Call ShowLangCombo(Me, TabControl, fld)
                        Case "FRM"
                            Call ShowLangForm(Me, fld)
                        Case "TST", "TSP"
                            Call ShowLangToolStrip(Me, fld)
                        Case "GRD"
                            Call ShowLangGrid(Me, GridView, fld)
                        Case "MSG"
                            If fld(1) = "ERR" Then mErrorMsg = ShowLangMSG(fld(1), fld)
                    End Select
                    s = sr.ReadLine
                    ' Reading stops at the first blank line as well as at end of file, because
                    ' Trim of Nothing yields an empty string; lines after a blank line are
                    ' ignored.
                    If Trim(s).Length = 0 Then Exit Do
                Loop
                sr.Close()
            End Using
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        '-------------------------------
        Call SeekData()
        '-------------------
    End Sub
    ''' <summary>
    ''' Opens a fresh connection of the configured kind (0 OleDb, 1 SQL Server, 2 MySQL), runs a
    ''' single SELECT and binds the returned table to the grid.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        '-------------------------------------
        Dim mySqlin As String = ""  'Sql
        ' OleDb takes positional "?" markers, while the other two providers take the named @Seek;
        ' the value is added under "@Seek" either way, and OleDb matches it by position.
        Dim mySeekParam As String = If(myDatabasetype = 0, "?", "@Seek")
        Dim useSeekParam As Boolean = False
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If RadioButton1.Checked = True Then
                mySqlin = "Select * From Maintainroom "
                ' The date branch is the only one that does not use TxtSeek. It filters on an
                ' inclusive Days range formatted by SeekDate.
                mySqlin &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Only the first character of the combo text is compared with Maintainstatus, so
                ' an item whose text starts with "A" matches rows whose status is 'A'.
                mySqlin &= " And Maintainstatus='" & Mid(ComboMaintainstatus.Text, 1, 1) & "' "
                mySqlin &= " Order By Days, Docno "
            End If
            If RadioButton2.Checked = True Then
                mySqlin = "Select * From Maintainroom  "
                mySqlin &= " Where Arcarddoc Like " & mySeekParam & " "
                mySqlin &= " And Maintainstatus = '" & Mid(ComboMaintainstatus.Text, 1, 1) & "' "
                mySqlin &= " Order By Days, Docno "
                useSeekParam = True
            End If
            If RadioButton3.Checked = True Then
                mySqlin = "Select * From Maintainroom "
                mySqlin &= " Where Roomcode Like " & mySeekParam & " "
                mySqlin &= " And Maintainstatus = '" & Mid(ComboMaintainstatus.Text, 1, 1) & "' "
                mySqlin &= " Order By Days, Docno "
                useSeekParam = True
            End If
            If RadioButton4.Checked Then
                mySqlin = "Select * From  Maintainroom "
                mySqlin &= " Where Docno Like " & mySeekParam & " "
                mySqlin &= " And Maintainstatus = '" & Mid(ComboMaintainstatus.Text, 1, 1) & "' "
                mySqlin &= " Order By Days, Docno "
                useSeekParam = True
            End If
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(mySqlin, myConn)}
                Case 1 : myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(mySqlin, myConn)}
                Case 2 : myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(mySqlin, myConn)}
            End Select
            ' The text is wrapped in wildcards for a contains match: typing 12 sends "%12%" and
            ' matches any value with 12 anywhere in it.
            If useSeekParam Then myAdapter.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Maintainroom")
            GridControl.DataSource = myDs.Tables("Maintainroom")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Restores the default date-range search. The visibility of the inputs is set here directly,
    ''' because checking RadioButton1 raises no CheckedChanged event when it is already checked.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' Selects the first status item, which needs the combo to hold at least one item at this
        ' point.
        ComboMaintainstatus.SelectedIndex = 0
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' The RowCount check keeps an empty grid from supplying a value. The form still closes,
        ' leaving the parameter blank.
        If GridView.RowCount > 0 Then myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()
    End Sub

    Private Sub Frm_seekmaintainroom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward with Tab, and Up moves it back with Shift+Tab. The
        ' function keys give shortcuts: F4 clears, F7 searches and F9 closes.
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
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim xForm As New Frm_language()
                xForm.Location = New Point(myScreenX, myScreenY)
                xForm.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If

    End Sub

    Private Sub Frm_seekmaintainroom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so it does not go on to the focused control after
        ' KeyDown has turned it into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TxtSeek.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TxtSeek.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub
    ''' <summary>
    ''' Room-code search: uses the same TxtSeek layout as the Arcard-document option.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TxtSeek.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub

    ''' <summary>
    ''' Document-number search: uses the same TxtSeek layout as the other text searches.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        TxtSeek.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub
End Class
