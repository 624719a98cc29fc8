''' <summary>
''' Lets the user search the Watermeterhead table and pick one record, handing that record's Payitem
''' back to the calling form. On load it applies the language text, resets the search inputs and,
''' when mySeekauto is "Y", searches at once. SeekData reads whichever radio button is checked and
''' builds a query on the matching column. It runs the query on the connection type chosen by
''' myDatabasetype and binds the rows to the grid. The shared myFormParameterStrA carries the
''' result: Load clears it and a grid double-click sets it before closing, so closing any other way
''' hands back an empty string.
''' </summary>
Public Class Frm_seekwatermeter

    ''' <summary>
    ''' Prefix for every error message box; it is replaced when the language file has a MSG line
    ''' whose second field is ERR.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_seekwatermeter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)

        SetLanguage()
        ClearText()

        'รับค่าว่าผู้ใช้กดปุ่มไหนของฟอร์มก่อนหน้านี้
        myFormParameterStrA = ""   'myFormparameter เก็บปุ่มที่กดและเรียกฟอร์มนี้ขึ้นมา แล้วใส่ค่ากลับไปยังปุ่มนั้น                    


        ' Runs after ClearText, so an automatic search uses the default input: the Payitem search
        ' on the current year's number.
        If mySeekauto = "Y" Then
            Call SeekData()  'ค้นหาอัตโนมัติ
        End If

    End Sub
    
    '----------------กำหนด Properties ที่อ่านจากไฟล์ภาษา(ที่อยู่ใน Folder Language)มาแสดงใน Form ------
    Public Sub SetLanguage()
        ' Reads a comma-separated file named after the form, where the first field is a
        ' control-kind code that picks the helper applying the rest of the line. If there is no
        ' file, the designer text stays.
        Dim mFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(mFilename) Then Exit Sub
        Using ReadFile As IO.StreamReader = IO.File.OpenText(mFilename)

            Dim asStr As String
            Dim asColumn As String
            Dim aStrSplit() As String
            asStr = ReadFile.ReadLine
            Do While Not asStr Is Nothing
                aStrSplit = Split(asStr, ",")
                asColumn = Trim(aStrSplit(0))
                If asColumn = "LAB" Or asColumn = "BTN" Or asColumn = "CHB" Or asColumn = "TOT" _
                Or asColumn = "GRB" Or asColumn = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, aStrSplit)
                End If
                If asColumn = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, aStrSplit)
                End If
                If asColumn = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, aStrSplit)
                End If
                If asColumn = "FRM" Then
                    Call ShowLangForm(Me, aStrSplit)
                End If
                If asColumn = "TST" Or asColumn = "TSP" Then
                    Call ShowLangToolStrip(Me, aStrSplit)
                End If
                If asColumn = "GRD" Then
                    Call ShowLangGrid(Me, GridView, aStrSplit)
                End If
                If asColumn = "MSG" Then
                    ' Needs a second field, so a MSG line with only one field would throw here.
                    If aStrSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(aStrSplit(1), aStrSplit)
                End If

                asStr = ReadFile.ReadLine
                ' Reading stops at the end of the file or at the first blank line, because Trim of
                ' Nothing gives an empty string. Any lines after a blank one are ignored.
                If Trim(asStr).Length = 0 Then Exit Do
            Loop
            ReadFile.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        ' Provider code: 0 is OleDb, 1 is the SQL Server client and 2 is MySQL. The adapter branch
        ' below must use the same numbering.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim mySql As String = ""
        Dim mySeektext As String = ""
        Dim myParam As String = "@Seektext"
        ' OleDb uses positional question-mark markers instead of named parameters, so "?" is also
        ' the name used when the value is added.
        If myDatabasetype = 0 Then myParam = "?"

        If RadioButton1.Checked = True Then
            mySql = "Select * From Watermeterhead " & _
                    "Where Payitem Like " & myParam & " "
            ' Wraps the text in wildcards for a contains match; typed 123 becomes %123% and
            ' matches any Payitem holding 123.
            mySeektext = "%" & TxtYear.Text & "%"
        End If

        If RadioButton2.Checked = True Then
            mySql = "Select * From Watermeterhead " & _
                    "Where Personname Like " & myParam & " "
            mySeektext = "%" & TxtPersonname.Text & "%"
        End If

        ' The date range goes into the SQL text through SeekDate rather than through a parameter.
        ' mySeektext therefore stays empty, and no parameter is added below.
        If RadioButton3.Checked = True Then mySql = "Select * From Watermeterhead " & _
                                                     "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & " And " & SeekDate(TxtDayend.DateTime) & " "

        mySql += " Order By Payitem "
        Try
            With myConn
                ' Closes a connection left open by an earlier search before its connection string
                ' is set again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' Only the two text searches reach here with a value to bind.
            If mySeektext <> "" Then myAdapter.SelectCommand.Parameters.AddWithValue(myParam, mySeektext)
            myDs = New DataSet
            myAdapter.Fill(myDs, "Watermeterhead")

            ' Each search binds a new DataSet, so the grid shows only the latest results.
            GridControl.DataSource = myDs.Tables("Watermeterhead")

            myConn.Close()
        Catch myErr As Exception
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        TxtYear.Text = ""
        ' When this changes the checked state, RadioButton1's handler runs and leaves only the
        ' year input visible.
        RadioButton1.Checked = True
        TxtDaybegin.DateTime = Now
        TxtDayend.DateTime = Now
        ' Replaces the cleared text with the current year, so the default Payitem search looks for
        ' values containing that number.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Focus()
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' Reads Payitem from the focused row into the shared return value. With an empty grid the
        ' form still closes and returns the empty string set in Load.
        If GridView.RowCount > 0 Then myFormParameterStrA = GridView.GetFocusedRowCellValue("Payitem")
        Me.Close()
    End Sub

    Private Sub Frm_seekwatermeter_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward by simulating Tab, and Up moves back with Shift+Tab.
        If e.KeyCode = Keys.Enter Then  'ข้อความขึ้นบรรทัดใหม่ใน Multi-line
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then  'Ctrl-L (Change Language-------
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mFrm As New Frm_language
                mFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                mFrm.ShowDialog()
                myFormParameterStrA = ""
            End If
            '-------------------------------------------------------------------------
        End If
    End Sub

    Private Sub Frm_seekwatermeter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallowing the carriage return keeps Enter from reaching a control after KeyDown has
        ' already moved focus.
        If e.KeyChar = vbCr Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Each of the three handlers shows only the inputs its search reads. They do not test Checked,
    ''' so they also run when a button is cleared.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbYear.Visible = True
        TxtYear.Visible = True

        LbDaybegin.Visible = False
        TxtDaybegin.Visible = False
        LbDayend.Visible = False
        TxtDayend.Visible = False

        TxtPersonname.Visible = False
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbYear.Visible = False
        TxtYear.Visible = False

        LbDaybegin.Visible = False
        TxtDaybegin.Visible = False
        LbDayend.Visible = False
        TxtDayend.Visible = False

        TxtPersonname.Visible = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbYear.Visible = False
        TxtYear.Visible = False

        LbDaybegin.Visible = True
        TxtDaybegin.Visible = True
        LbDayend.Visible = True
        TxtDayend.Visible = True

        TxtPersonname.Visible = False
    End Sub
End Class
