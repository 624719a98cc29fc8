' Prepares a billing form for use. On load it applies a per-form language file to relabel controls
' and fill the message strings, reads the current user's permission row to disable toolbar actions
' or close the form, and resets every input to a blank add-mode record. Load order matters:
' translations are applied before the title is captured into mFormtext, so ClearText builds its
' mode title from the translated text, and the error text that CleckPermission shows on failure
' comes from SetLanguage. Key handlers turn Enter and the arrow keys into focus moves, and turn
' function keys into save, delete, clear, print, close and mode switching.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    Private Sub Frm_billingother_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, Me.TabControl, Me.GridControl)
        SetLanguage()
        ' Captured after SetLanguage, so any caption change made while reading the language file
        ' becomes the base title that ClearText passes to SetMode.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub
    Private Sub SetLanguage()
        Dim myFile As String
        Dim mySr As StreamReader
        ' The file is looked up by the form's Name. If it is absent, the sub returns before the
        ' combos are cleared, so their designer items and texts stay in place.
        myFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(myFile) = False Then
            Exit Sub
        End If
        ' The combos are emptied first so that CMB lines in the file can refill them without
        ' leaving earlier items behind.
        Me.ComboMonth.Items.Clear()
        Me.ComboSaletype.Items.Clear()
        Me.ComboTaxtype.Items.Clear()
        Me.ComboRefdoctype.Items.Clear()
        mySr = File.OpenText(myFile)
        Dim myStrings, mySplit() As String
        Try
            Me.ComboTaxtype.Items.Clear()
            Me.ComboMonth.Items.Clear()

            myStrings = mySr.ReadLine()
            Do Until myStrings Is Nothing
                ' Each line is comma-separated with a tag in field 0. For example, "MSG,ERR,..."
                ' stores its text in mErrorMsg through field 1. Lines with a tag not listed below
                ' are read and ignored.
                mySplit = Split(myStrings, ",")
                myStrings = Trim(mySplit(0))
                If myStrings = "LAB" Or myStrings = "BTN" Or
                    myStrings = "CHB" Or myStrings = "TOT" Or
                    myStrings = "GRB" Or myStrings = "TAB" Then
                    ShowLangText(Me, Me.TabControl, Me.ToolTip, mySplit)
                End If
                If myStrings = "RBT" Then
                    ShowLangRadio(Me, Me.TabControl, mySplit)
                End If
                If myStrings = "CMB" Then
                    ShowLangCombo(Me, Me.TabControl, mySplit)
                End If
                If myStrings = "FRM" Then
                    ShowLangForm(Me, mySplit)
                End If
                If myStrings = "TST" Or myStrings = "TSP" Then
                    ShowLangToolStrip(Me, mySplit)
                End If
                If myStrings = "GRD" Then
                    ShowLangGrid(Me, Me.GridView, mySplit)
                End If
                If myStrings = "MSG" Then
                    ' Every MSG line needs a second field. A line with no comma has no mySplit(1)
                    ' and raises an exception, which this Try...Finally does not catch.
                    If mySplit(1) = "ADD" Then mAddMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "EDT" Then mEditMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN" Then mWarningMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "CLP" Then mDeletePicture = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "DUP" Then mDupMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mySplit(1), mySplit)
                    If mySplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(mySplit(1), mySplit)
                End If
                myStrings = mySr.ReadLine()
                ' Reading stops at the first blank line, and lines after it are ignored. At end of
                ' file ReadLine returns Nothing, and VB's Trim turns that into an empty string, so
                ' this test also ends the loop there.
                If Trim(myStrings).Length = 0 Then Exit Do
            Loop
            mySr.Close()
        Finally
            ' Dispose in Finally releases the file even when a Show* call throws partway through
            ' the file.
            If Not mySr Is Nothing Then mySr.Dispose()
        End Try
    End Sub
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL. Any other value leaves myConn
        ' and myCmd holding whatever objects they already had.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim myStrSql As String = ""
        Dim myName As String = Me.Name
        Dim myParam As Object
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            'Check Permission 
            If myDatabasetype = 0 Then
                ' OleDb binds ? placeholders by position, not by name, so Usercode must stay the
                ' first parameter added and Formname the second.
                myStrSql = "Select * From Permission Where Usercode=? "
                myStrSql = myStrSql & "And Formname=?"
            Else
                myStrSql = "Select * From Permission Where Usercode=@Usercode "
                myStrSql = myStrSql & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                myParam = .CreateParameter()
                myParam.ParameterName = "@Usercode"
                myParam.Value = myUserCode
                .Parameters.Add(myParam)
                myParam = .CreateParameter()
                myParam.ParameterName = "@Formname"
                myParam.Value = myName
                .Parameters.Add(myParam)
                ' The parameters are cleared once the reader is open so that the shared command
                ' object starts clean for its next use.
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first matching row is read. If there is no row, the m* flags keep their
            ' previous values and no toolbar button is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each flag is upper-cased, so both "n" and "N" deny. Any value other than N,
                ' including blank, leaves the action allowed.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays available if either adding or editing is allowed, because the same
                ' button serves both.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Closing here does not stop Frm_billingother_Load, which still goes on to
                    ' call ClearText after this sub returns.
                    Me.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg is the prefix loaded from the MSG,ERR line. If no such line was read, the
            ' message is just the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub Frm_billingother_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down both send Tab to move forward. Up sends "+{Tab}", which is Shift+Tab, to
        ' move back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim myForm As New Frm_language
            myForm.Location = New Point(129, 101)
            myForm.ShowDialog()
        End If
    End Sub
    Private Sub Frm_billingother_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled so it is not also delivered to the control, since
        ' KeyDown has already turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' Puts the title back into Add mode, starting from the title captured at load.
        Me.Text = SetMode(mFormtext, "Add")
        mChkdoc = False
        TxtDocno.Text = ""
        TxtDays.DateTime = Date.Now
        TxtTimes.Time = Timenow()
        TxtDateline.DateTime = Date.Now
        TxtRefdoctrans.Text = ""
        TxtRoomcode.Text = ""
        TxtArcarddoc.Text = ""
        TxtDoccode.Text = ""
        TxtDoctitle.Text = ""
        TxtDocname.Text = ""
        TxtDocaddr1.Text = ""
        TxtDocaddr2.Text = ""
        TxtDoctel.Text = ""
        TxtDocfax.Text = ""
        TxtDocemail.Text = ""
        TxtDocidcard.Text = ""
        TxtDocbranchcode.Text = ""
        TxtComments.Text = ""
        TxtTaxrate.Value = 0
        TxtTaxdoc.Text = ""
        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtTotalreducepercent.Value = 0
        TxtTotalreducemoney.Value = 0
        TxtTotalamount.Value = 0
        TxtTotalall.Value = 0
        TxtTotalinsure.Value = 0
        TxtTotalreserve.Value = 0
        TxtTotaldepositmoney.Value = 0
        SetTemp()
        ' mySetTax values "1" to "3" select items 0 to 2. Any other value leaves the current
        ' selection unchanged. The combo must hold at least as many items as the index chosen, or
        ' setting SelectedIndex throws.
        If mySetTax = "1" Then
            ComboTaxtype.SelectedIndex = 0
        ElseIf mySetTax = "2" Then
            ComboTaxtype.SelectedIndex = 1
        ElseIf mySetTax = "3" Then
            ComboTaxtype.SelectedIndex = 2
        End If
        ' This runs after SetTemp and the tax-type choice, so the configured rate is the value
        ' left in the field, replacing the 0 set above.
        TxtTaxrate.Value = myTaxrate
        Me.ComboSaletype.SelectedIndex = 0
        LbStatus.Text = ""
        LbRemaininsure.Text = ""

        ' Month returns 1 to 12, which maps to list index 0 to 11; for example, March gives index
        ' 2. ComboMonth therefore needs twelve items.
        ComboMonth.SelectedIndex = Month(Date.Now) - 1
        ' Years above 2500 are taken as already being Buddhist Era. Otherwise 543 is added, so
        ' 2024 becomes 2567.
        If Year(Date.Now) > 2500 Then
            TxtYear.Text = Year(Date.Now)
        Else
            TxtYear.Text = Year(Date.Now) + 543
        End If
        Call ShowBookcode("")
        ' The status and running-number flags are reset to "N" so the next save treats the record
        ' as new.
        mStatus = "N"
        mChkruntax = "N"
        mChkrundoc = "N"
    End Sub
End Class
