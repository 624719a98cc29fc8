' Sets up the calculation card form: it applies the on-disk language file, applies the user's
' permissions for this form, maps keyboard shortcuts, resets the inputs and reloads the grids, and
' computes tax amounts. SetLanguage stores the localized message strings, including mErrorMsg,
' which CleckPermission and SetTemp put in front of any database error they report.
' CleckPermission and SetTemp share the myConn, myCmd, myAdapter and mySqldr fields. Each of them
' builds a fresh connection object of the provider type chosen by myDatabasetype before opening
' it. ClearText always ends by calling SetTemp, so a reset also reloads both grids.
Imports System.Data
Imports System.IO
Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form

#Region "Language"
    Private Sub SetLanguage()
        ' The language file is expected at StartupPath\Language\<form name>.ns, so each form reads
        ' its own file.
        Dim mFileName As String = Application.StartupPath & "\Language\" _
         & Me.Name & ".ns"
        ' Without a file, the designer's texts and the month combo items stay as they are.
        If System.IO.File.Exists(mFileName) = False Then Return
        ' The month list is emptied only once the file is known to exist.
        ComboMonth.Items.Clear()
        Using myFile As StreamReader = File.OpenText(mFileName)
            Dim mStr As String
            Dim mStrSplit() As String
            Dim mTag As String
            mStr = myFile.ReadLine
            Do While Not mStr Is Nothing
                ' Field 0 is the tag that picks a handler, and for MSG lines field 1 is the
                ' message key.
                mStrSplit = Split(mStr, ",")
                mTag = Trim(mStrSplit(0))
                ' These six control tags all go through the same text handler, which also receives
                ' the tooltip component.
                If mTag = "LAB" Or mTag = "BTN" _
                    Or mTag = "CHB" Or mTag = "TOT" Or mTag = "GRB" Or mTag = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mStrSplit) : End If
                If mTag = "RBT" Then Call ShowLangRadio(Me, TabControl, mStrSplit)
                If mTag = "CMB" Then Call ShowLangCombo(Me, TabControl, mStrSplit)
                If mTag = "FRM" Then Call ShowLangForm(Me, mStrSplit)
                If mTag = "GRD" Then Call ShowLangGrid(Me, GridView, mStrSplit)
                ' GRDM uses the same grid handler as GRD but targets the detail grid view.
                If mTag = "GRDM" Then Call ShowLangGrid(Me, GridViewDetail, mStrSplit)
                If mTag = "TST" Or mTag = "TSP" Then Call ShowLangToolStrip(Me, mStrSplit)
                If mTag = "MSG" Then
                    ' Each recognised key fills one message field, and any other MSG key is
                    ' ignored.
                    If mStrSplit(1) = "ADD" Then mAddMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "EDT" Then mEditMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "WAN" Then mWarningMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                    If mStrSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mStrSplit(1), mStrSplit)
                End If
                mStr = myFile.ReadLine
                ' Reading stops at the first blank line. At end of file, Trim turns Nothing into
                ' an empty string, so the loop also exits here.
                If Trim(mStr).Length = 0 Then Exit Do
            Loop
            myFile.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Reads this user's permission row for this form and enables or disables toolbar actions to
    ''' match.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        Dim mFrmname As String = Me.Name
        Dim mUserParam As String = "@Usercode"
        Dim mFormParam As String = "@Formname"
        ' OleDb binds "?" placeholders by position, so the two parameters must be added in the
        ' same order they appear in the SQL: user, then form.
        If myDatabasetype = 0 Then mUserParam = "?" : mFormParam = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Permission Where Usercode=" & mUserParam & " "
            mSql &= "And Formname=" & mFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' Appending "" turns a Nothing user code into an empty string before it is bound.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", mFrmname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. If no row matches, the flags are not set here
            ' and every button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Flags are compared in upper case, and only "N" denies a right. Save is disabled
                ' only when both adding and editing are denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' A denied open right closes the form immediately and skips the rest of the
                ' method.
                If mCanopen = "N" Then myConn.Close() : Me.Close() : Exit Sub
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try
    End Sub

#End Region

#Region "Keyboad"
    Private Sub Frm_calccard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward and Up moves it back. Each exits before the
        ' function-key checks below.
        If e.KeyCode = Keys.Enter Then SendKeys.SendWait("{Tab}") : Exit Sub
        If e.KeyCode = Keys.Down Then SendKeys.SendWait("{Tab}") : Exit Sub
        If e.KeyCode = Keys.Up Then SendKeys.SendWait("+{Tab}") : Exit Sub
        If e.KeyCode = Keys.F2 Then Call CalcData()
        If e.KeyCode = Keys.F3 Then Call DeleteData()
        If e.KeyCode = Keys.F4 Then Call ClearText()
        ' F5 and F6 both call PrintData, passing different mode letters.
        If e.KeyCode = Keys.F5 Then Call PrintData("P")
        If e.KeyCode = Keys.F6 Then Call PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' Ctrl+L opens the language editor unless myVersion is "SS". The form name is handed over
        ' through the shared myFormParameterStrA.
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mForm As New Frm_language
                mForm.Location = New Point(129, 101)
                mForm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_calccard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned that key into a
        ' Tab.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub
#End Region

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    Private Sub ClearText()
        ' A reset always puts the title back into Add mode.
        Me.Text = SetMode(mFormtext, "Add")
        ' Month() returns 1–12 and the combo is zero-based, so March selects index 2. This relies
        ' on the combo holding twelve entries in calendar order.
        ComboMonth.SelectedIndex = Month(Date.Now) - 1
        TxtDes.Text = ""
        Dim mYear As Integer = Year(Date.Now)
        TxtYear.Text = mYear
        If myLanguage = "TH" Then
            ' In Thai mode the year is shown in the Buddhist era, which is 543 more. The
            ' below-2500 guard keeps a year that already arrived in that era from being shifted
            ' twice.
            If mYear < 2500 Then TxtYear.Text = mYear + 543
        End If
        ProgressBar.Value = 0
        Call SetTemp()
        TxtYear.Focus()
    End Sub
    ''' <summary>
    ''' Rebinds the master grid to open calculation heads whose card is also open, and rebinds the
    ''' detail grid to an empty table.
    ''' </summary>
    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mDataset As DataSet
        Dim mSql As String = ""
        Dim mParam As String = "@Payitem"
        If myDatabasetype = 0 Then mParam = "?"
        Dim mPayitem As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '-----------------Master------------------------------
            mSql = " SELECT     Calccardhead.*, Arcardhead.Cardstatus "
            mSql &= " FROM (Arcardhead INNER JOIN "
            mSql &= "  Calccardhead ON Arcardhead.Arcarddoc = Calccardhead.Arcarddoc) "
            If mySeekauto = "Y" Then
                ' The period key is the year text, a hyphen, and the first two characters of the
                ' month text.
                mPayitem = TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
                mSql &= " Where Calccardhead.Payitem=" & mParam & " "
            Else
                ' This literal matches no row, so the grid receives the table's columns with no
                ' data.
                mSql &= " Where Calccardhead.Payitem='XXXXBLANKXXXX' "
            End If
            mSql &= " And Calccardhead.Calccardstatus='N' "
            mSql &= " And Arcardhead.Cardstatus='N' "
            mSql &= " Order by Calccardhead.Roomcode "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            ' The parameter is added only in the branch whose SQL contains the placeholder.
            If mySeekauto = "Y" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", mPayitem)
            mDataset = New DataSet
            myAdapter.Fill(mDataset, "Calccardhead")
            GridControl.DataSource = mDataset.Tables("Calccardhead")
            '-----------------Detail------------------------------
            mSql = "Select * From Calccarddetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            mDataset = New DataSet
            myAdapter.Fill(mDataset, "Calccarddetail")
            GridControldetail.DataSource = mDataset.Tables("Calccarddetail")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Exit Sub inside Catch still runs Finally, so the connection is closed on failure
            ' too.
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Type "1" extracts the tax already included in the amount, type "2" adds tax on top of it,
    ''' and any other type gives zero. At a rate of 7, type 1 on 107 gives 749/107 = 7.00, and type
    ''' 2 on 100 gives 7.00. The function has no declared return type, so callers receive the
    ''' rounded Decimal as an Object.
    ''' </summary>
    Function CalcTax(ByVal mMoneycalc As Decimal, ByVal mTaxtype As String, ByVal mTaxrate As Decimal)
        Dim mTaxvalue As Decimal = 0
        If mTaxtype = "1" Then
            mTaxvalue = (mMoneycalc * mTaxrate) / (100 + mTaxrate)
        ElseIf mTaxtype = "2" Then
            mTaxvalue = (mMoneycalc * mTaxrate) / 100
        Else
            mTaxvalue = 0
        End If
        ' Math.Round on a Decimal with two digits rounds midpoint values to the even neighbour.
        Return Math.Round(mTaxvalue, 2)
    End Function
    ''' <summary>
    ''' The toolbar Save button runs the same calculation as F2.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call CalcData()
    End Sub
End Class
