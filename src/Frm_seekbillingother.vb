' Runs a search dialog over billing header rows whose Refdoctype is '2', hands the chosen row's
' Docno and Totalall back to the caller through the shared myFormParameterStrA and
' myFormParameterStrF, and then closes. SeekData builds one SQL text from the checked radio
' button, the date range and the billing status, then fills the grid using the connection and
' adapter classes picked by myDatabasetype. Load resets the return values before anything else, so
' a caller that reads them after the dialog closes without a row chosen gets "" and "0". ClearText
' raises mChkload while it resets the controls, so ComboMonth's change handler does not search
' during that reset.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class Frm_seekbillingother
    ''' <summary>
    ''' Prefix shown in front of any exception text in SeekData. A MSG,ERR line in the language file
    ''' replaces it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' True while ClearText resets the controls, so ComboMonth_SelectedIndexChanged skips SeekData
    ''' until the reset finishes.
    ''' </summary>
    Dim mChkload As Boolean = True

#Region "Locate Form"
    Private Sub Frm_seekbillingother_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--//--เก็บ code control name in file
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Reset the shared return values here. If the form closes without a grid double-click on a
        ' row, the caller reads these defaults.
        myFormParameterStrA = ""
        myFormParameterStrF = "0"
        ' Searches at once when mySeekauto is "Y". Otherwise the grid stays empty until the user
        ' searches.
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub
    Sub SetLanguage()
        '//==set language
        Dim mPath As String
        ' The language file sits in a Language folder under the startup path and is named after
        ' the form, with a .ns extension.
        mPath = System.Windows.Forms.Application.StartupPath & "\" & "Language" & "\" & Me.Name & ".ns"
        If System.IO.File.Exists(mPath) = False Then
            Exit Sub
        End If
        '--clear combobox
        ComboMonth.Items.Clear()
        ComboBillingstatus.Items.Clear()
        Using sr As IO.StreamReader = IO.File.OpenText(mPath)
            Dim myLine As String = sr.ReadLine
            Dim mStrings() As String
            Dim mCode As String
            Do Until myLine Is Nothing
                ' Each line is comma-separated. The first field is a code that picks which helper
                ' applies the rest of the line.
                mStrings = Split(myLine, ",")
                mCode = Trim(mStrings(0))
                If mCode = "LAB" Or mCode = "BTN" Or mCode = "CHB" Or mCode = "TOT" Or mCode = "GRB" Or mCode = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mStrings)
                End If
                If mCode = "RBT" Then
                    ShowLangRadio(Me, TabControl, mStrings)
                End If
                If mCode = "CMB" Then
                    ShowLangCombo(Me, TabControl, mStrings)
                End If
                If mCode = "FRM" Then
                    ShowLangForm(Me, mStrings)
                End If
                If mCode = "TST" Or mCode = "TSP" Then
                    ShowLangToolStrip(Me, mStrings)
                End If
                If mCode = "GRD" Then
                    ShowLangGrid(Me, GridView, mStrings)
                End If
                If mCode = "MSG" Then
                    ' Only the ERR message replaces mErrorMsg. Other MSG lines are ignored here.
                    If mStrings(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mStrings(1), mStrings)
                    End If
                End If
                myLine = sr.ReadLine
                ' Reading stops at the first blank line, so lines after a blank one are never
                ' applied.
                If Trim(myLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
#End Region

#Region "SeekData"
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        ' Picks the provider: 0 is OleDb, 1 is SQL Server, 2 is MySQL. The same value later
        ' selects the matching adapter and command type.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDataSet As DataSet
        Dim mySQL As String = ""
        Dim mSeekParam As String = "@Seek"
        ' OleDb binds parameters by position and uses "?". The other two providers use the named
        ' @Seek.
        If myDatabasetype = 0 Then mSeekParam = "?"

        Try
            With myConn
                ' myConn is shared, so any connection left open is closed before the connection
                ' string is set again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each of these radio buttons except RadioButton3 filters one column with LIKE and
            ' also limits Days to the chosen range. RadioButton3 filters on the date range alone.
            ' The date bounds are put into the SQL text through SeekDate rather than passed as
            ' parameters.
            If RadioButton1.Checked = True Then
                '----เงื่อนไขการค้นหา
                mySQL = "Select * From Billinghead Where Roomcode  Like " & mSeekParam & " "
                mySQL = mySQL & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton2.Checked = True Then
                '----เงื่อนไขการค้นหา
                mySQL = "Select * From Billinghead Where Arcarddoc Like " & mSeekParam & " "
                mySQL = mySQL & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton3.Checked = True Then
                '----เงื่อนไขการค้นหา
                mySQL = "Select * From Billinghead Where Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton4.Checked = True Then
                '----เงื่อนไขการค้นหา
                mySQL = "Select * From Billinghead Where Docname Like " & mSeekParam & " "
                mySQL = mySQL & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton5.Checked = True Then
                '----เงื่อนไขการค้นหา
                mySQL = "Select * From Billinghead Where Docno Like " & mSeekParam & " "
                mySQL = mySQL & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton6.Checked = True Then
                '----เงื่อนไขการค้นหา
                mySQL = "Select * From Billinghead Where Doccode  Like " & mSeekParam & " "
                mySQL = mySQL & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            ' These clauses are appended to every variant. The status filter uses only the first
            ' character of the combo text, so a status text starting with "1" becomes
            ' Billingstatus ='1'.
            mySQL = mySQL & " And Refdoctype ='2' "
            mySQL = mySQL & " And Billingstatus ='" & Mid(ComboBillingstatus.Text, 1, 1) & "' "
            mySQL = mySQL & " Order By Days,Payitem,Docno,Roomcode,Arcarddoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    Dim mOleCommand As New OleDbCommand(mySQL, myConn)
                    ' The search text is wrapped in % on both sides, so "A12" matches any value
                    ' containing A12. RadioButton3's SQL has no placeholder, so no parameter is
                    ' added for it.
                    If RadioButton3.Checked = False Then mOleCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mOleCommand
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mSqlCommand As New SqlCommand(mySQL, myConn)
                    If RadioButton3.Checked = False Then mSqlCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mSqlCommand
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim mMySqlCommand As New MySqlCommand(mySQL, myConn)
                    If RadioButton3.Checked = False Then mMySqlCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mMySqlCommand
            End Select
            myDataSet = New DataSet
            myAdapter.Fill(myDataSet, "Billinghead")
            ' The grid is bound to the filled table. Its column names are the ones the
            ' double-click handler reads (Docno, Totalall).
            GridControl.DataSource = myDataSet.Tables("Billinghead")
            myConn.Close()
        Catch ex As Exception
            ' On any failure the user sees the prefix plus the exception message, the connection
            ' is closed, and the grid keeps its previous data.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Cursol Move"
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        mChkload = True
        TxtSeek.Text = ""
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtSeek.Visible = True
        Dim mYear As Integer = Date.Now.Year
        TxtYear.Text = mYear
        ' Years below 2500 are shifted by 543. For example, 2024 is shown as 2567, and a year
        ' already at or above 2500 is left as it is.
        If mYear < 2500 Then TxtYear.Text = mYear + 543

        ' SelectedIndex is zero-based, so March (month 3) selects index 2.
        ComboMonth.SelectedIndex = Date.Now.Month - 1

        ' Index 0 of the status combo gives the default status character that SeekData puts into
        ' its filter.
        ComboBillingstatus.SelectedIndex = 0
        RadioButton1.Checked = True
        TxtSeek.Focus()
        mChkload = False
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the focused row's Docno and Totalall through the shared parameters. The form closes
    ''' even when the grid is empty, and in that case the load defaults remain.
    ''' </summary>
    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
            myFormParameterStrF = GridView.GetFocusedRowCellValue("Totalall")
        End If
        Me.Close()
    End Sub
    Private Sub Frm_seekbillingother_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward, and Up moves it back, by sending Tab or Shift+Tab to
        ' the form.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        ' Keyboard shortcuts: F4 clears the filters, F7 searches, and F9 closes the dialog.
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        ' Ctrl+L opens the language editor for this form unless myVersion is "SS". The form name
        ' is passed through myFormParameterStrA only while that dialog is open, and is cleared
        ' afterwards.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then 'สำหรับพัฒนาระบบ เพื่อลดขั้นตอนการลงภาษา สำหรับเปิดในเครื่อง SS
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                Frm.Location = New Point(129, 101)
                Frm.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekbillingother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled after KeyDown has already moved focus, so it does
        ' not reach the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        ' Re-runs the search when the month changes, except while ClearText is resetting the
        ' controls.
        If mChkload = False Then SeekData()
    End Sub
    Private Sub TxtYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtYear.Leave
        ' Leaving the year box always re-runs the search. Unlike the month combo, it has no
        ' mChkload guard.
        SeekData()
    End Sub
    ''' <summary>
    ''' The radio handlers all keep the date range visible. They differ only in whether the search
    ''' text box is shown.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' RadioButton3 searches by date alone, so the text box is hidden. SeekData also adds no
        ' parameter in that case.
        TxtSeek.Visible = False
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = True
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = True
    End Sub
#End Region

End Class
