' Loads translated captions and messages for the water meter form, applies the current user's
' permissions to the toolbar, maps keyboard shortcuts and resets the form to add mode. The
' database provider is chosen from myDatabasetype: 0 uses OleDb classes, 1 uses SqlClient classes
' and 2 uses MySQL classes. The shared fields myConn, myCmd, mySqldr and myAdapter are reassigned
' and reused by each method. ClearText sets the year and month, then ChkWater builds a pay item
' key from them. ChkWater either shows the existing detail rows for that key through ShowWater or
' builds a blank grid through SetTemp.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors

Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder one line at a time. The first
    ''' comma-separated field of each line is a type code that chooses the helper which applies the
    ''' line. If the file is missing, the designer texts stay unchanged.
    ''' </summary>
    Private Sub SetLanguage()
        Dim mFileName, mText, mControltype As String
        Dim sr As System.IO.StreamReader
        Dim mStr() As String

        mFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFileName) Then Exit Sub
        sr = System.IO.File.OpenText(mFileName)
        Try
            mText = sr.ReadLine
            While Not mText Is Nothing
                ' Fields are split on every comma, so a translated text cannot contain one. For
                ' example, the line MSG,ADD,... gives mStr(0) = MSG and mStr(1) = ADD.
                mStr = Split(mText, ",")
                mControltype = Trim(mStr(0))
                If mControltype = "LAB" Or mControltype = "BTN" Or mControltype = "CHB" Or mControltype = "TOT" Or mControltype = "GRB" _
                 Or mControltype = "TAB" Then
                    ShowLangText(Me, TabControl, Me.ToolTip, mStr)
                End If
                If mControltype = "CMB" Then
                    ShowLangCombo(Me, TabControl, mStr)
                End If
                If mControltype = "RBT" Then
                    ShowLangRadio(Me, TabControl, mStr)
                End If
                If mControltype = "FRM" Then
                    ShowLangForm(Me, mStr)
                End If
                If mControltype = "TST" Or mControltype = "TSP" Then
                    ShowLangToolStrip(Me, mStr)
                End If
                If mControltype = "GRD" Then
                    ShowLangGrid(Me, GridView, mStr)
                End If
                If mControltype = "MSG" Then
                    ' For MSG lines, the second field picks which message field is filled, and
                    ' keys not listed here are ignored. mErrorMsg filled here becomes the prefix
                    ' of the error boxes in this file.
                    If mStr(1) = "ADD" Then mAddMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "EDT" Then mEditMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "DUP" Then mDupMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mStr(1), mStr)
                    If mStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mStr(1), mStr)
                End If
                mText = sr.ReadLine
                ' Reading stops at the first blank line, even if more lines follow it.
                If Trim(mText).Length = 0 Then Exit While
            End While
            sr.Close()
        Finally
            If Not sr Is Nothing Then sr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the Permission row for myUserCode and this form's name. The flags are upper-cased,
    ''' so "n" and "N" both disable. When no row exists, the toolbar buttons keep their current
    ''' state.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            ' ChkWater does not create a command, so it depends on myCmd having been created here
            ' for the same database type.
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim Strsql As String = ""
        Dim myform As String
        myform = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional ? markers, so the values bind in the order they are added:
            ' Usercode, then Formname. The other providers match them by name.
            If myDatabasetype = 0 Then
                Strsql = "Select * From Permission Where Usercode=? "
                Strsql = Strsql & "And Formname=?"
            Else
                Strsql = "Select * From Permission Where Usercode=@Usercode "
                Strsql = Strsql & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strsql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", myform)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read.
            mySqldr.Read()
            If mySqldr.HasRows Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled while either adding or editing is allowed, because one button
                ' serves both.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False

                If mCanopen = "N" Then myConn.Close()
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab. F2 to F6 run the
    ''' toolbar actions, with F5 printing in mode "P" and F6 in mode "D". F9 closes the form and F12
    ''' switches the title mode.
    ''' </summary>
    Private Sub Frm_watermeter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.SendWait("{Tab}")
        If e.KeyCode = Keys.Down Then SendKeys.SendWait("{Tab}")
        If e.KeyCode = Keys.Up Then SendKeys.SendWait("+{Tab}")
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Text = SwitchMode(Text)
        ' Ctrl+L opens the language editor at the stored screen position, passing this form's name
        ' in myFormParameterStrA. This is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myFrm As New Frm_language()
                myFrm.Location = New Point(myScreenX, myScreenY)
                myFrm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_watermeter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Puts the title in add mode, defaults the period to today, clears the comments and sets the
    ''' meter ceiling. It then calls SetPerson and ChkWater, so the grid reflects the chosen period.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")

        Me.TxtYear.Text = Year(Date.Now)
        ' Month returns 1 to 12, so subtracting 1 gives a zero-based index; March gives index 2.
        ' This assumes the combo lists the months in order.
        Me.ComboMonth.SelectedIndex = Month(DateAndTime.Now) - 1
        Me.TxtDays.DateTime = Date.Now

        Me.TxtComments.Text = ""

        ' This maps the number of meter digits to the highest reading. For example, 5 gives 99000,
        ' 6 gives 999000 and 7 gives 9999000. Any other value leaves mMaxmeter unchanged.
        If myMaxWatermeter = 4 Then mMaxmeter = 9000
        If myMaxWatermeter = 5 Then mMaxmeter = 99000
        If myMaxWatermeter = 6 Then mMaxmeter = 999000
        If myMaxWatermeter = 7 Then mMaxmeter = 9999000
        SetPerson()
        ChkWater()
        TxtYear.Focus()
    End Sub
    ''' <summary>
    ''' Builds the pay item key from the year text, a hyphen and the first two characters of the
    ''' month text, so month text beginning "03" gives a key ending in "-03". It then checks whether
    ''' any detail rows exist for that key.
    ''' </summary>
    Private Sub ChkWater()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        Dim Strsql As String = ""
        Dim Adapter As DataSet
        Dim i As Integer

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If myDatabasetype = 0 Then
                Strsql = "Select * From Watermeterdetail Where Payitem= ?"
            Else
                Strsql = "Select * From Watermeterdetail Where Payitem= @Payitem"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strsql
                .Connection = myConn
                ' The command joins whatever transaction myTr holds at this point.
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                mySqldr = .ExecuteReader
            End With

            ' Only whether rows exist is needed here. The reader and connection are closed before
            ' branching because SetTemp creates and opens myConn again.
            mySqldr.Read()
            Dim mHasRows As Boolean = mySqldr.HasRows
            mySqldr.Close()
            myConn.Close()
            If mHasRows = True Then
                ShowWater(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            Else
                SetTemp()
            End If
            mySqldr.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Fills a table from Watermeterdetail filtered on a fixed placeholder pay item, so it gets the
    ''' detail columns plus Watertype, which is Roomcode under another name. It then binds that
    ''' table to the grid and adds 18 blank rows.
    ''' </summary>
    Private Sub SetTemp()

        Dim Adapter As DataSet
        Dim i As Integer
        Dim mStr As String
        ' mChkLoop stays False while the rows are built and is set back to True in Finally, even
        ' after an error.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        mStr = ""
        mStr = "Select Watermeterdetail.*,Roomcode As Watertype From Watermeterdetail Where Payitem='XXXXBlankXXXX'"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select

            Adapter = New DataSet
            myAdapter.Fill(Adapter, "Watermeterdetail")

            ' The grid is bound before rows are added, so AddNewRow creates rows of this table.
            ' The Watertype column set below exists only because of the alias in the query.
            GridControl.DataSource = Adapter.Tables("Watermeterdetail")

            ' Each of the 18 new rows gets empty text codes and zero readings, units, rate and
            ' amount.
            For i = 1 To 18
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("OldWatermeter"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Watermeter"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.00)
                GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.00)
                GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), 0.00)
                GridView.SetFocusedRowCellValue(GridView.Columns("Watertype"), "")
            Next
            ' Returns focus to the first blank row after the loop leaves it on the last one.
            GridView.MoveFirst()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub

End Class
