' Lets the user search complaint records in the Arcomplain table, either by a date range or by a
' partial match on one of three text columns, and shows the results in a grid. The connection,
' adapter, database type, language and search flags are shared variables defined outside this
' form, and SeekData picks the provider from myDatabasetype before building the query. The radio
' buttons choose the search mode, and their CheckedChanged handlers switch between the date inputs
' and the text box. Double-clicking a row stores its Docno in myFormParameterStrA and closes the
' form.
Imports Stimulsoft.Report
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class Frm_seekarcomplain
    ''' <summary>
    ''' Prefix shown before any exception text in SeekData; SetLanguage can replace it from the
    ''' language file.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
#Region "ส่วนของการโหลดฟอร์ม"
    ''' <summary>
    ''' Labels are applied before ClearText resets the inputs. If mySeekauto is "Y", the form
    ''' searches at once using ClearText's default range of today to today.
    ''' </summary>
    Private Sub Frm_seekArcomplain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        Call SetLanguage()
        Call ClearText()
        ' Both shared parameters are cleared on load, so a stale Docno from an earlier use isn't
        ' left behind when the form closes without a selection.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        If mySeekauto = "Y" Then
            Call SeekData()
        End If
    End Sub
    ''' <summary>
    ''' Reads the form's .ns file from the Language folder under the startup path and returns
    ''' quietly if the file is missing. Each line is split on commas, and its first field is a tag
    ''' that sends the line to the matching helper.
    ''' </summary>
    Public Sub SetLanguage()
        Dim strPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(strPath) = False Then
            Exit Sub
        End If
        Using rd As IO.StreamReader = System.IO.File.OpenText(strPath)
            Dim strLine As String = rd.ReadLine
            Dim strField As String() = Nothing
            Dim strType As String
            While Not strLine Is Nothing

                strField = Split(strLine, ",")
                strType = Trim(strField(0))
                If strType = "LAB" Or strType = "BTN" Or strType = "CHB" Or strType = "TOT" Or strType = "GRB" Or strType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strField)
                End If
                If strType = "RBT" Then
                    ShowLangRadio(Me, TabControl, strField)
                End If
                If strType = "CMB" Then
                    ShowLangCombo(Me, TabControl, strField)
                End If
                If strType = "FRM" Then
                    ShowLangForm(Me, strField)
                End If
                If strType = "TST" Or strType = "TSP" Then
                    ShowLangToolStrip(Me, strField)
                End If
                If strType = "GRD" Then
                    ShowLangGrid(Me, GridView, strField)
                End If
                If strType = "MSG" Then
                    ' A line such as "MSG,ERR,..." replaces the error prefix; MSG lines with any
                    ' other second field are ignored.
                    If strField(1) = "ERR" Then mErrorMsg = ShowLangMSG(strField(1), strField)
                End If
                strLine = rd.ReadLine
                ' Trim of Nothing gives an empty string, so reading stops at the end of the file
                ' or at the first blank line, and later lines are skipped.
                If Trim(strLine).Length = 0 Then Exit While
            End While
            rd.Close()
        End Using
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region
#Region "ส่วนของการตกแต่งข้อมูลใหม่"
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub
    ''' <summary>
    ''' Makes a new connection of the type set by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL),
    ''' opens it with myStrConn, queries, fills the grid and closes the connection on both success
    ''' and failure.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim mySql As String = ""
        ' The text is wrapped in wildcards for LIKE, so "A12" becomes "%A12%" and matches the text
        ' anywhere in the column.
        Dim mySeekValue As String = "%" & TxtSeek.Text & "%"
        Dim mySeekParam As String = "@Seekvalue"
        ' OleDb binds parameters by position with "?", so the name given when the value is added
        ' later has no effect for that provider.
        If myDatabasetype = 0 Then mySeekParam = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If RadioButton1.Checked = True Then
                ' The date mode uses no parameter; the dates are formatted by SeekDate and joined
                ' directly into the SQL.
                mySql = "Select * From Arcomplain Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mySql &= " Order By Days,Docno "
            End If
            If RadioButton2.Checked = True Then
                mySql = "Select * From Arcomplain Where Arcarddoc Like " & mySeekParam & " "
                mySql &= " Order By Days,Docno "
            End If
            If RadioButton3.Checked = True Then
                mySql = "Select * From Arcomplain Where Roomcode Like " & mySeekParam & " "
                mySql &= " Order By Days,Docno "
            End If
            If RadioButton4.Checked = True Then
                mySql = "Select * From Arcomplain Where Docno Like " & mySeekParam & " "
                mySql &= " Order By Days,Docno "
            End If
            ' A parameter is added only when the date mode is off, because only the LIKE queries
            ' contain a placeholder.
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    Dim myOleCmd As New OleDb.OleDbCommand(mySql, myConn)
                    If RadioButton1.Checked = False Then myOleCmd.Parameters.AddWithValue("@Seekvalue", mySeekValue)
                    myAdapter.SelectCommand = myOleCmd
                Case 1 : myAdapter = New SqlDataAdapter
                    Dim mySqlCmd As New SqlCommand(mySql, myConn)
                    If RadioButton1.Checked = False Then mySqlCmd.Parameters.AddWithValue("@Seekvalue", mySeekValue)
                    myAdapter.SelectCommand = mySqlCmd
                Case 2 : myAdapter = New MySqlDataAdapter
                    Dim myMySqlCmd As New MySqlCommand(mySql, myConn)
                    If RadioButton1.Checked = False Then myMySqlCmd.Parameters.AddWithValue("@Seekvalue", mySeekValue)
                    myAdapter.SelectCommand = myMySqlCmd
            End Select
            Dim myDataSet As DataSet = New DataSet
            myAdapter.Fill(myDataSet, "Arcomplain")
            ' Replaces the raw status code with a readable label. "1" becomes the pending label
            ' and every other value becomes the completed label. If myLanguage is neither TH nor
            ' EN, the raw value stays unchanged.
            For intI As Integer = 0 To myDataSet.Tables("Arcomplain").Rows.Count - 1
                If myDataSet.Tables("Arcomplain").Rows(intI).Item("Managestatus") = "1" Then
                    If myLanguage = "TH" Then
                        myDataSet.Tables("Arcomplain").Rows(intI).Item("Managestatus") = "1 = รอดำเนินการ"
                    ElseIf myLanguage = "EN" Then
                        myDataSet.Tables("Arcomplain").Rows(intI).Item("Managestatus") = "1 = Pending"
                    End If
                Else
                    If myLanguage = "TH" Then
                        myDataSet.Tables("Arcomplain").Rows(intI).Item("Managestatus") = "2 = ดำเนินการแล้ว"
                    ElseIf myLanguage = "EN" Then
                        myDataSet.Tables("Arcomplain").Rows(intI).Item("Managestatus") = "2 = Completed"
                    End If
                End If
            Next intI
            GridControl.DataSource = myDataSet.Tables("Arcomplain")
            myConn.Close()
        Catch ex As Exception
            ' Any failure while opening, querying or relabelling ends up here, and the connection
            ' is closed so the next search can reopen it.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
#End Region
#Region "ส่วนของการเลือกข้อมูล"
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to date mode with both dates set to now. Setting RadioButton1 also raises
    ''' its CheckedChanged handler, which applies the same visibility.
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
        RadioButton1.Checked = True
        TxtSeek.Focus()
    End Sub
#End Region
    ''' <summary>
    ''' On an empty grid the form still closes, but myFormParameterStrA keeps the empty value set on
    ''' load.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab keystrokes. F4 clears,
    ''' F7 searches and F9 closes the form.
    ''' </summary>
    Private Sub Frm_seekArcomplain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.SendWait("{Tab}")
        If e.KeyCode = Keys.Down Then System.Windows.Forms.SendKeys.SendWait("{Tab}")
        If e.KeyCode = Keys.Up Then System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        If e.KeyCode = Keys.F4 Then Call ClearText()
        If e.KeyCode = Keys.F7 Then Call SeekData()
        If e.KeyCode = Keys.F9 Then Me.Close()
        ' Passes this form's name to Frm_language through the shared parameter for the dialog's
        ' lifetime, then clears it. This is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim objLang As New Frm_language
                objLang.Location = New Point(myScreenX, myScreenY)
                objLang.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the Enter character as handled so it isn't processed further after KeyDown has already
    ''' turned it into a Tab.
    ''' </summary>
    Private Sub Frm_seekArcomplain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Date mode: hides the text box and shows both date labels and pickers.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TxtSeek.Visible = False
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
    End Sub

    ''' <summary>
    ''' The three text modes (2 to 4) share this layout: the text box is shown and the date inputs
    ''' are hidden.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TxtSeek.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TxtSeek.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        TxtSeek.Visible = True
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
    End Sub


End Class
