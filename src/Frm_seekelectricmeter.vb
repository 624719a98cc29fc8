' Provides a search dialog over the Electricmeterhead table, filtering by year text, by person
' name or by a day range, and showing the results in a grid. On load it applies the form's
' language file, resets the inputs and searches at once when mySeekauto is "Y". SeekData builds
' the query for the current radio choice and fills the grid through the shared myConn and
' myAdapter objects, picked by myDatabasetype. Double-clicking a row puts its Payitem in
' myFormParameterStrA and closes the form, so the value is left there after the dialog closes.
#Region "Imports"
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Globalization 'ใส่ Reference System.Globalization
Imports TorriRio.My.Resources
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Management
#End Region

Public Class Frm_seekelectricmeter

#Region "Class member declarations"

    ''' <summary>
    ''' Prefix for the warning SeekData shows on failure; SetLanguage replaces it when the language
    ''' file has a MSG line whose second field is ERR.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

#End Region

#Region "Form event"

    Private Sub Frm_seekelectricmeter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '## สร้างไฟล์ภาษา ##
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)

        Call SetLanguage()
        Call ClearText()

        ' Cleared here so a close without a double-clicked row leaves an empty result rather than
        ' an earlier value.
        myFormParameterStrA = ""

        'Auto ค้นข้อมูล
        If mySeekauto = "Y" Then
            Call SeekData()
        End If

    End Sub

    Sub SetLanguage()
        ' Each form has its own language file, named after the form, in a Language folder beside
        ' the executable; without it the designer texts stay.
        Dim myPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(myPath) Then
            Exit Sub
        End If

        Using sr As StreamReader = File.OpenText(myPath)
            Dim s As String
            Dim myA() As String
            Dim myId As String
            s = sr.ReadLine
            Do Until s Is Nothing
                ' Each line is comma-separated and its first field is a tag that picks which
                ' helper applies the remaining fields.
                myA = Split(s, ",")
                myId = Trim(myA(0))
                '## โหลดภาษา ##
                If myId = "LAB" Or myId = "BTN" Or myId = "CHB" Or myId = "TOT" Or myId = "GRB" Or myId = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, myA)
                End If
                '## โหลดภาษา Radio ##
                If myId = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, myA)
                End If

                '## โหลดภาษา Combo ##
                If myId = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, myA)
                End If

                '## โหลดภาษา Form ##
                If myId = "FRM" Then
                    Call ShowLangForm(Me, myA)
                End If

                '## โหลดภาษา ToolStrip ##
                If myId = "TST" Or myId = "TSP" Then
                    Call ShowLangToolStrip(Me, myA)
                End If

                '## โหลดภาษา Grid ##
                If myId = "GRD" Then
                    Call ShowLangGrid(Me, GridView, myA)
                End If

                '## Message ##
                If myId = "MSG" Then
                    If myA(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myA(1), myA)
                    End If
                End If
                s = sr.ReadLine
                ' Reading also stops at the first blank line, so lines after one are ignored.
                If Trim(s).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub

    Private Sub SeekData()

        '**เลือก connection ที่จะใช้ติดต่อข้อมูล**
        Select Case myDatabasetype

            '-----
            Case 0
                ' A new connection object of the matching provider is made on each search and
                ' stored in the shared myConn, which the Try block then reuses.
                myConn = New OleDbConnection

                '-----

            Case 1
                myConn = New SqlClient.SqlConnection

            Case 2
                myConn = New MySqlConnection

        End Select

        'ตัวแปร sql เก็บ select statement
        Dim strSql As String = ""
        Dim mySeekText As String = Nothing
        Dim myParamName As String = "@Seektext"
        If myDatabasetype = 0 Then
            ' OleDb binds parameters by position through "?" placeholders, so the "@Seektext" name
            ' added below only matters for SQL Server and MySQL.
            myParamName = "?"
        End If

        'ค้นจากปี
        If RadioButton1.Checked = True Then
            strSql = "Select * From Electricmeterhead Where Payitem Like " & myParamName & " "
            ' The text is wrapped in % so Like matches anywhere in Payitem; for example TxtYear
            ' "15" becomes "%15%" and matches any Payitem containing 15.
            mySeekText = "%" & TxtYear.Text & "%"
        End If

        'ค้นจากชื่อผู้บันทึก
        If RadioButton2.Checked = True Then
            strSql = "Select * From Electricmeterhead Where Personname Like " & myParamName & " "
            mySeekText = "%" & TxtPersonname.Text & "%"
        End If

        'ค้นจากวันที่บันทึก
        If RadioButton3.Checked = True Then
            ' The day range is written into the SQL through SeekDate rather than bound, so
            ' mySeekText stays Nothing and no parameter is added.
            strSql = "Select * From Electricmeterhead Where Days Between " & SeekDate(TxtDaybegin.DateTime) & " And " & SeekDate(TxtDayend.DateTime) & " "
            mySeekText = Nothing
        End If

        ' All three search modes share this ordering by Payitem.
        strSql = strSql + " Order By Payitem "
        Try
            ' The shared connection may still be open from earlier use, and its ConnectionString
            ' can't be changed while open, so it is closed first.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            '**เลือก adapter ที่จะใช้ติดต่อข้อมูล**
            Select Case myDatabasetype

                '-----
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                    '-----

                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)

                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)

            End Select

            If mySeekText IsNot Nothing Then
                ' Only the year and name searches add a parameter; the one value fills the single
                ' placeholder in either query.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seektext", mySeekText)
            End If

            Dim ds As New DataSet
            myAdapter.Fill(ds, "Electricmeterhead")
            ' Binding the filled table replaces whatever the grid showed before.
            GridControl.DataSource = ds.Tables("Electricmeterhead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is closed on both the success and the error path, so the shared
            ' myConn isn't left open after a search.
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    Private Sub ClearText()

        'ปี
        TxtYear.Text = ""
        ' Checking the first option raises its CheckedChanged handler when it wasn't already
        ' checked, which shows only the year inputs.
        RadioButton1.Checked = True
        'ชื่อ
        TxtDaybegin.DateTime = Date.Now
        TxtDayend.DateTime = Date.Now
        ' The blanking above is overwritten here, so after a reset the year box holds the current
        ' year.
        TxtYear.Text = Year(Date.Now)
        TxtYear.Focus()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick

        If GridView.RowCount > 0 Then
            ' The guard skips reading a cell when the grid is empty, but the form closes in both
            ' cases.
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Payitem")
        End If
        Me.Close()

    End Sub
    Private Sub Frm_seekelectricmeter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter and the Down arrow move focus forward as Tab would, and Up sends Shift+Tab to
            ' move back.
            SendKeys.SendWait("{Tab}")
        End If

        'กดลูกศรลง   
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        'กดลูกศรขึ้น
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        End If

        'กดF4
        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If
        'กดF7
        If e.KeyCode = Keys.F7 Then
            Call SeekData()

        End If
        'กดF9
        If e.KeyCode = Keys.F9 Then
            Me.Close()

        End If
        'กด Ctrl+L
        If e.Control = True And e.KeyCode = Keys.L Then
            ' The language editor opens only when myVersion isn't "SS"; the form's name is passed
            ' to it through myFormParameterStrA and cleared once the dialog returns.
            If myVersion <> "SS" Then
                Dim F As Frm_language
                myFormParameterStrA = Me.Name
                F = New Frm_language
                F.Location = New Point(myScreenX, myScreenY)
                F.ShowDialog()
                myFormParameterStrA = ""
            End If

        End If

    End Sub
    Private Sub Frm_seekelectricmeter_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(13) Then
            ' Marking the Enter character handled keeps it from reaching the focused control,
            ' since KeyDown has already turned Enter into a Tab.
            e.Handled = True
        End If

    End Sub
#End Region

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Each radio handler shows only the inputs its search mode reads: year text, person name,
        ' or the two days.
        LbYear.Visible = True
        TxtYear.Visible = True
        LbDaybegin.Visible = False
        TxtDaybegin.Visible = False
        LbDayend.Visible = False
        TxtDayend.Visible = False
        TxtPersonname.Visible = False

    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbYear.Visible = False
        TxtYear.Visible = False
        LbDaybegin.Visible = False
        TxtDaybegin.Visible = False
        LbDayend.Visible = False
        TxtDayend.Visible = False
        TxtPersonname.Visible = True

    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbYear.Visible = False
        TxtYear.Visible = False
        LbDaybegin.Visible = True
        TxtDaybegin.Visible = True
        LbDayend.Visible = True
        TxtDayend.Visible = True
        TxtPersonname.Visible = False
    End Sub
End Class
