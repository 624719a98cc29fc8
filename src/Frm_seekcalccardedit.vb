' A search form that lists calculation-card headers joined with their receivable detail rows,
' which a user filters and then picks from by double-clicking a row. On load it applies language
' text, which also fills the two combo boxes, then resets the filters with ClearText and can
' search at once. SeekData builds one query for the checked radio button, binds the result to the
' grid and is re-run by several filter controls. The chosen Docno goes back to the caller through
' the shared myFormParameterStrA, which stays empty when no row is picked.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class Frm_seekcalccardedit
    ''' <summary>
    ''' Prefix put before any exception text shown by SeekData; a language-file line of type MSG
    ''' with second field ERR replaces it.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    ''' <summary>
    ''' While True, ComboMonth index changes do not start a search; ClearText raises it for the span
    ''' in which it sets the filter defaults.
    ''' </summary>
    Dim mChkload As Boolean = True
    '---------------------------------------------------------------------------------------------------------
    Private Sub Frm_seekcalccardedit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' SetLanguage must run before ClearText, because ClearText sets SelectedIndex on
        ' ComboMonth and ComboPaystatus and so needs their items to exist (at least twelve
        ' months).
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Cleared first so that closing without a double-click hands the caller an empty string.
        myFormParameterStrA = ""
        If mySeekauto = "Y" Then SeekData()
    End Sub
    ''' <summary>
    ''' Reads this form's .ns language file line by line and passes each comma-split line to the
    ''' helper for its leading tag; with no file, controls keep their designer text and items.
    ''' </summary>
    Sub SetLanguage()
        Dim DirFiles, ReadText As String
        Dim StrReader As System.IO.StreamReader
        DirFiles = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(DirFiles) Then
            Exit Sub
        End If
        ' Both combos are emptied only when the file exists, so CMB lines can refill them without
        ' duplicating items.
        ComboMonth.Items.Clear()
        ComboPaystatus.Items.Clear()
        StrReader = File.OpenText(DirFiles)
        Try
            ReadText = StrReader.ReadLine
            Do While Not ReadText Is Nothing
                Dim mText() As String = Split(ReadText, ",")
                Dim mTag As String = Trim(mText(0))
                If mTag = "LAB" Or mTag = "BTN" Or mTag = "CHB" Or mTag = "TOT" Or mTag = "GRB" Or mTag = "TAB" Then myModule.ShowLangText(Me, TabControl, ToolTip, mText)
                If mTag = "RBT" Then ShowLangRadio(Me, TabControl, mText)
                If mTag = "CMB" Then ShowLangCombo(Me, TabControl, mText)
                If mTag = "FRM" Then ShowLangForm(Me, mText)
                If mTag = "TST" Or mTag = "TSP" Then ShowLangToolStrip(Me, mText)
                If mTag = "GRD" Then ShowLangGrid(Me, GridView, mText)
                ' Only MSG lines whose second field is ERR replace the error prefix.
                If mTag = "MSG" Then If mText(1) = "ERR" Then mErrorMsg = ShowLangMSG(mText(1), mText)
                ReadText = StrReader.ReadLine()
                ' Reading stops at the first blank line; at end of file Trim of Nothing gives an
                ' empty string, which also ends the loop.
                If Trim(ReadText).Length = 0 Then Exit Do
            Loop
            StrReader.Close()
        Finally
            If StrReader IsNot Nothing Then StrReader.Dispose()
        End Try
    End Sub
    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub
    ''' <summary>
    ''' Opens a connection of the type chosen by myDatabasetype, builds the query for the checked
    ''' radio button, fills a DataSet and binds it to the grid; on any exception it shows the
    ''' message and closes the connection.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myquery As String = ""
        ' OleDb uses positional ? placeholders, while SQL Server and MySQL take the named @Seek.
        Dim mSeekParam As String = If(myDatabasetype = 0, "?", "@Seek")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '----------------------------------------------------------------------------------------------------
            If RadioButton1.Checked = True Then
                myquery = "Select Calccardhead.*,Arcarddetail.Paydoc,Arcarddetail.Paystatus "
                myquery &= " From Calccardhead INNER JOIN Arcarddetail ON Calccardhead.Arcarddoc=Arcarddetail.Arcarddoc "
                myquery &= " AND Calccardhead.Payitem=Arcarddetail.Payitem "
                myquery &= " Where Calccardhead.Roomcode  Like " & mSeekParam & " "
                myquery &= " And Calccardhead.Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            If RadioButton2.Checked = True Then
                myquery = "Select Calccardhead.*,Arcarddetail.Paydoc,Arcarddetail.Paystatus "
                myquery &= " From Calccardhead INNER JOIN Arcarddetail ON Calccardhead.Arcarddoc=Arcarddetail.Arcarddoc "
                myquery &= " AND Calccardhead.Payitem=Arcarddetail.Payitem "
                myquery &= " Where Calccardhead.Arcarddoc Like " & mSeekParam & " "
                myquery &= " And Calccardhead.Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            If RadioButton3.Checked = True Then
                myquery = "Select Calccardhead.*,Arcarddetail.Paydoc,Arcarddetail.Paystatus "
                myquery &= " From Calccardhead INNER JOIN Arcarddetail ON Calccardhead.Arcarddoc=Arcarddetail.Arcarddoc "
                myquery &= " AND Calccardhead.Payitem=Arcarddetail.Payitem "
                ' Date-range search only: no seek text and no Payitem filter, the bounds being
                ' formatted by SeekDate from the two date pickers.
                myquery &= " Where Calccardhead.Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton4.Checked = True Then
                myquery = "Select Calccardhead.*,Arcarddetail.Paydoc,Arcarddetail.Paystatus "
                myquery &= " From Calccardhead INNER JOIN Arcarddetail ON Calccardhead.Arcarddoc=Arcarddetail.Arcarddoc "
                myquery &= " AND Calccardhead.Payitem=Arcarddetail.Payitem "
                myquery &= " Where Calccardhead.Docname Like " & mSeekParam & " "
                myquery &= " And Calccardhead.Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            If RadioButton5.Checked = True Then
                myquery = "Select Calccardhead.*,Arcarddetail.Paydoc,Arcarddetail.Paystatus "
                myquery &= " From Calccardhead INNER JOIN Arcarddetail ON Calccardhead.Arcarddoc=Arcarddetail.Arcarddoc "
                myquery &= " AND Calccardhead.Payitem=Arcarddetail.Payitem "
                myquery &= " Where Calccardhead.Docno Like " & mSeekParam & " "
                ' Document-number search pairs the seek text with the date range instead of year
                ' and month.
                myquery &= " And Calccardhead.Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton6.Checked = True Then
                myquery = "Select Calccardhead.*,Arcarddetail.Paydoc,Arcarddetail.Paystatus "
                myquery &= " From Calccardhead INNER JOIN Arcarddetail ON Calccardhead.Arcarddoc=Arcarddetail.Arcarddoc "
                myquery &= " AND Calccardhead.Payitem=Arcarddetail.Payitem "
                myquery &= " Where Calccardhead.Doccode  Like " & mSeekParam & " "
                myquery &= " And Calccardhead.Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            ' Index 0 means no pay-status filter; otherwise the first character of the selected
            ' item is compared with Paystatus.
            If ComboPaystatus.SelectedIndex > 0 Then myquery &= " And Arcarddetail.Paystatus='" & Mid(ComboPaystatus.Text, 1, 1) & "' "
            ' Every branch is limited to headers whose Calccardstatus is N.
            myquery &= " And Calccardhead.Calccardstatus ='N' "

            myquery &= " Order By Calccardhead.Days,Calccardhead.Payitem,Calccardhead.Roomcode,Calccardhead.Arcarddoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(myquery, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(myquery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myquery, myConn)
            End Select
            ' RadioButton3's query has no placeholder, so no parameter is added for it; the
            ' pattern wraps the text in %, so an empty TxtSeek matches every non-null value of the
            ' searched column.
            If Not RadioButton3.Checked Then myAdapter.SelectCommand.Parameters.AddWithValue(mSeekParam, "%" & TxtSeek.Text & "%")
            Dim myDataSet As New DataSet
            myAdapter.Fill(myDataSet, "Calccardhead")
            ' The bound table holds all Calccardhead columns plus Paydoc and Paystatus from the
            ' joined detail row.
            GridControl.DataSource = myDataSet.Tables("Calccardhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Puts the filters back to their defaults: room-code search, current month and year, pay
    ''' status at index 0, with mChkload set so the month change does not search.
    ''' </summary>
    Private Sub ClearText()
        mChkload = True

        TxtSeek.Text = ""
        LbBeginday.Visible = False : LbEndday.Visible = False : TxtBeginday.Visible = False : TxtEndday.Visible = False
        LbMonth.Visible = True : LbYear.Visible = True : ComboMonth.Visible = True : TxtYear.Visible = True
        TxtBeginday.DateTime = Date.Now : TxtEndday.DateTime = Date.Now : TxtSeek.Visible = True

        Dim mYear As Integer
        mYear = Date.Now.Year
        TxtYear.Text = mYear
        ' With Thai language the year is shown in the Buddhist era, e.g. 2024 becomes 2567; years
        ' already at 2500 or above are left unchanged.
        If myLanguage = "TH" Then If mYear < 2500 Then TxtYear.Text = mYear + 543

        ComboMonth.SelectedIndex = Date.Now.Month - 1
        ' ComboPaystatus has no mChkload check, so changing its index here runs SeekData.
        ComboPaystatus.SelectedIndex = 0

        ' When LbChkpay holds anything other than XXXX, its text supplies the year from characters
        ' 1 to 4 and the month from characters 6 and 7, e.g. 2567-03 gives year 2567 and month
        ' index 2.
        If LbChkpay.Text <> "XXXX" Then
            TxtYear.Text = Mid(LbChkpay.Text, 1, 4)
            ComboMonth.SelectedIndex = CInt(Mid(LbChkpay.Text, 6, 2)) - 1
        End If

        RadioButton1.Checked = True
        TxtSeek.Focus()
        mChkload = False
    End Sub
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub GridView_DoubleClick(sender As Object, e As System.EventArgs) Handles GridView.DoubleClick
        ' Returns the Docno of the focused row; the form closes even when the grid is empty,
        ' leaving the parameter empty.
        If GridView.RowCount > 0 Then myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()
    End Sub
    Private Sub Frm_seekcalccardedit_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab; F4
        ' clears, F7 searches and F9 closes.
        If e.KeyCode = Keys.Enter Then : SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then : SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then : SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then : ClearText()
        ElseIf e.KeyCode = Keys.F7 Then : SeekData()
        ElseIf e.KeyCode = Keys.F9 Then : Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor with this form's name passed through
            ' myFormParameterStrA, which is cleared afterwards; the editor is skipped when
            ' myVersion is SS.
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mFrm_language As New Frm_language : mFrm_language.Location = New Point(129, 101) : mFrm_language.ShowDialog()
                myFormParameterStrA = ""
            End If
        End If
    End Sub
    Private Sub Frm_seekcalccardedit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled so its character goes no further once KeyDown has turned it into
        ' a Tab.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ComboMonth_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        If mChkload = True Then Exit Sub
        SeekData()
    End Sub
    ''' <summary>
    ''' Leaving the year box always searches again, with no mChkload check.
    ''' </summary>
    Private Sub TxtYear_Leave(sender As Object, e As System.EventArgs) Handles TxtYear.Leave
        SeekData()
    End Sub
    ''' <summary>
    ''' Radio buttons 1, 2, 4 and 6 show the month, year and seek-text inputs and hide the date
    ''' range, matching the Payitem filter their queries use.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = False : LbEndday.Visible = False : TxtBeginday.Visible = False : TxtEndday.Visible = False
        LbMonth.Visible = True : LbYear.Visible = True : ComboMonth.Visible = True : TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = False : LbEndday.Visible = False : TxtBeginday.Visible = False : TxtEndday.Visible = False
        LbMonth.Visible = True : LbYear.Visible = True : ComboMonth.Visible = True : TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub
    ''' <summary>
    ''' RadioButton3 shows only the date range, since its query uses neither seek text nor month and
    ''' year.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True : TxtBeginday.Visible = True : TxtEndday.Visible = True
        LbMonth.Visible = False : LbYear.Visible = False : ComboMonth.Visible = False : TxtYear.Visible = False
        TxtSeek.Visible = False
    End Sub
    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = False : LbEndday.Visible = False : TxtBeginday.Visible = False : TxtEndday.Visible = False
        LbMonth.Visible = True : LbYear.Visible = True : ComboMonth.Visible = True : TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub
    ''' <summary>
    ''' RadioButton5 shows the date range together with the seek text, matching its Docno plus
    ''' date-range query.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True : LbEndday.Visible = True : TxtBeginday.Visible = True : TxtEndday.Visible = True
        LbMonth.Visible = False : LbYear.Visible = False : ComboMonth.Visible = False : TxtYear.Visible = False
        TxtSeek.Visible = True
    End Sub
    Private Sub RadioButton6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = False : LbEndday.Visible = False : TxtBeginday.Visible = False : TxtEndday.Visible = False
        LbMonth.Visible = True : LbYear.Visible = True : ComboMonth.Visible = True : TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub
    Private Sub ComboPaystatus_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboPaystatus.SelectedIndexChanged
        SeekData()
    End Sub
End Class
