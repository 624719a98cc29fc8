' Provides a search dialog for billing header records, letting the user pick one and return its
' document number. Load fills the captions and combo lists from the language file, resets the
' inputs and can run a search straight away. Six radio buttons pick the search mode, and each mode
' shows or hides the month/year or date-range inputs. SeekData builds one SELECT for the chosen
' mode, runs it through the shared myConn and myAdapter for the configured database type, and
' binds the result to the grid. Double-clicking a row stores its Docno in myFormParameterStrA and
' closes the form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Controls
Imports DevExpress.XtraGrid.GridControl
Imports DevExpress.XtraGrid.Commands
Imports DevExpress.XtraGrid.Popup
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.Data.Filtering
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Exception
Imports MySql.Data.MySqlClient

Public Class Frm_seekbilling

    ''' <summary>
    ''' Prefix put before every exception message that SeekData shows; a MSG line whose second field
    ''' is ERR in the language file replaces it.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก " '-- ตัวแปร
    ''' <summary>
    ''' True while ClearText resets the inputs, so that ComboMonth_SelectedIndexChanged does not
    ''' start a search for each value it sets.
    ''' </summary>
    Private mChkload As Boolean = True

    Private Sub Frm_seekbilling_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language file must exist before SetLanguage reads the file named after this form.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl) '-- สร้าง Language File

        SetLanguage()       '-- ฟังก์ชั่น แสดงภาษา

        ' ClearText must run after SetLanguage, because SetLanguage empties ComboMonth and
        ' ComboBillingstatus and refills them; ClearText then sets the selected indexes in the
        ' refilled lists.
        ClearText()         '-- ฟังก์ชั่น สำหรับ Clear ค่าภายในก่อน
        ' Cleared so a caller that reads it after the form closes sees an empty value unless a row
        ' was double-clicked.
        myFormParameterStrA = ""

        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    Public Sub SetLanguage()
        ' Each line of the file is comma-separated; the first field is a type code that chooses
        ' which helper applies the rest of the line.
        Dim mFileName As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"   '-- ประกาศตัวแปร สำหรับ เก็บ Path File
        Dim mStr As String: Dim sItems() As String: Dim mType As String        '-- ประกาศตัวแปร

        '----------------------------------
        '-- Language
        '-- ตรวจสอบไฟล์
        If Not System.IO.File.Exists(mFileName) Then Exit Sub               '-- ตรวจสอบ File ถ้าไม่พบ File ไฟล์ Cancel Sub
        ' These clears happen only when the file exists, so without a file the combos keep their
        ' designer items.
        ComboMonth.Items.Clear()
        ComboBillingstatus.Items.Clear()
        '-- อ่านไฟล์ Line
        Using sr As System.IO.StreamReader = System.IO.File.OpenText(mFileName)         '-- ประกาศตัวแปร รอรับ ค่า System.IO.File.OpenText
            mStr = sr.ReadLine()                        '-- อ่าน Line แรก
            Do Until mStr Is Nothing                    '-- Loop
                sItems = Split(mStr, ",")               '-- แยกแต่ละบรรทัด Strims Line by Line
                mType = Trim(sItems(0))                 '-- ตัดหาง และหัว
                '_________________________________________________________________________________________
                '-- แยก - เรียกใช้ งาน FUNCTION ตาม Label    : LAB
                '                                          : Button   : BTN
                '                                          : CheckBox : CHB
                '                                          : TOOLBAR  : TOT
                '                                          : GROUPBOX : GRB
                '                                          : TABCONTROL  : TAB
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" Or mType = "TOT" Or mType = "GRB" Or mType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, sItems)
                End If

                If mType = "RBT" Then
                    ShowLangRadio(Me, TabControl, sItems)
                End If
                If mType = "CMB" Then
                    ShowLangCombo(Me, TabControl, sItems)
                End If
                If mType = "FRM" Then
                    ShowLangForm(Me, sItems)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    ShowLangToolStrip(Me, sItems)
                End If
                If mType = "GRD" Then
                    ShowLangGrid(Me, GridView, sItems)
                End If
                If mType = "MSG" Then
                    ' Only MSG lines whose second field is ERR are used; other message lines are
                    ' read and ignored.
                    If sItems(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(sItems(1), sItems)
                    End If
                End If

                mStr = sr.ReadLine()                    '-- อ่าน Line ถัดไป
                ' Reading stops at the first blank line or at end of file, since Trim of Nothing
                ' gives an empty string.
                If Trim(mStr).Length = 0 Then Exit Do   '-- ถ้าบรรทัดว่าง ไม่ต้องอ่าน
            Loop                                        '-- FLAG ปิด Loop
            sr.Close()                                  '-- ปิด Stream อ่าน File

        End Using
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        ' A new connection object of the configured type is made on every search and assigned to
        ' the shared myConn, which the Catch block also closes.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim mSql As String = ""
        Dim mSeekParam As String = "@Seek"
        ' OleDb takes positional "?" markers, while SqlClient and MySQL bind the named @Seek
        ' marker; the parameter is still added under the name @Seek in each case.
        If myDatabasetype = 0 Then mSeekParam = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn      '-- ประกาศ Connection
                .Open()             '-- Open Connection
            End With

            If RadioButton1.Checked Then
                '-- Sql Command
                mSql = "Select * From Billinghead Where Roomcode  Like " & mSeekParam & " "
                ' Payitem is matched as the year text, a dash, then the month text as shown; with
                ' year 2567 and month text 05 the value is 2567-05.
                mSql = mSql & " And Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            If RadioButton2.Checked Then
                mSql = "Select * From Billinghead Where Arcarddoc Like " & mSeekParam & " "
                mSql = mSql & " And Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
                '-- Sql Command
            End If
            If RadioButton3.Checked Then
                '-- Sql Command
                mSql = "Select * From Billinghead Where Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton4.Checked Then
                '-- Sql Command
                mSql = "Select * From Billinghead Where Docname Like " & mSeekParam & " "
                mSql = mSql & " And Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            If RadioButton5.Checked Then
                '-- Sql Command
                mSql = "Select * From Billinghead Where Docno Like " & mSeekParam & " "
                ' Document-number mode combines the text filter with the date range instead of the
                ' year and month.
                mSql = mSql & " And Days Between " & SeekDate(TxtBeginday.DateTime.Date) & " And  " & SeekDate(TxtEndday.DateTime.Date) & " "
            End If
            If RadioButton6.Checked Then
                '-- Sql Command
                mSql = "Select * From Billinghead Where Doccode  Like " & mSeekParam & " "
                mSql = mSql & " And Payitem='" & TxtYear.Text & "-" & ComboMonth.Text & "' "
            End If
            ' These filters are added to every mode: reference type 1 and the billing status taken
            ' from the first character of the status combo text.
            mSql = mSql & " And Refdoctype ='1' "
            mSql = mSql & " And Billingstatus ='" & Mid(ComboBillingstatus.Text, 1, 1) & "' "
            mSql = mSql & " Order By Days,Payitem,Docno,Roomcode,Arcarddoc "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    Dim mOleCmd As New OleDbCommand(mSql, DirectCast(myConn, OleDbConnection))
                    ' The search text is wrapped in % on both sides, so Like matches it anywhere
                    ' in the column; an empty text matches every row.
                    If Not RadioButton3.Checked Then mOleCmd.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mOleCmd
                Case 1
                    myAdapter = New SqlDataAdapter
                    Dim mSqlCmd As New SqlCommand(mSql, DirectCast(myConn, SqlConnection))
                    If Not RadioButton3.Checked Then mSqlCmd.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mSqlCmd
                Case 2
                    myAdapter = New MySqlDataAdapter
                    Dim mMyCmd As New MySqlCommand(mSql, DirectCast(myConn, MySqlConnection))
                    If Not RadioButton3.Checked Then mMyCmd.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
                    myAdapter.SelectCommand = mMyCmd
            End Select
            Dim ds As DataSet = New DataSet
            ' The filled table replaces the grid data source on each search; on any error the grid
            ' keeps its previous rows.
            myAdapter.Fill(ds, "Billinghead")
            GridControl.DataSource = ds.Tables("Billinghead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' Raising the flag first stops the month combo handler from searching while its index is
        ' set below.
        mChkload = True
        TxtSeek.Text = ""
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        ComboMonth.Visible = True
        TxtYear.Visible = True
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtSeek.Visible = True

        Dim myYear As Integer = System.DateTime.Now.Year
        TxtYear.Text = myYear
        ' Thai display uses the Buddhist era, so a year below 2500 gets 543 added; 2024 becomes
        ' 2567.
        If myLanguage = "TH" Then
            If myYear < 2500 Then
                TxtYear.Text = myYear + 543
            End If
        End If

        ' Index is month minus one, so May selects index 4.
        ComboMonth.SelectedIndex = System.DateTime.Now.Month - 1
        ' ComboBillingstatus_SelectedIndexChanged does not check mChkload, so this line starts a
        ' search whenever the index actually changes.
        ComboBillingstatus.SelectedIndex = 0

        ' Checking the first mode fires its CheckedChanged handler, which sets the same month/year
        ' layout as the lines above.
        RadioButton1.Checked = True
        TxtSeek.Focus()
        mChkload = False
    End Sub


    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' If the grid is empty the form still closes, and myFormParameterStrA keeps the empty
        ' value set in Load.
        If GridView.RowCount > 0 Then
            myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        End If
        Me.Close()
    End Sub

    Private Sub Frm_seekbilling_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down arrow move focus to the next control, and Up moves back, since "+" in
            ' SendKeys means Shift.
            SendKeys.SendWait("{Tab}")
            Return
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Return
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Return
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F7 Then
            SeekData()
        End If
        If e.KeyCode = Keys.F9 Then
            Close()
        End If
        ' Ctrl+L opens the language editor with this form's name in myFormParameterStrA, then
        ' clears it, unless myVersion is SS.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myLanguage As New Frm_language
                myLanguage.Location = New Point(129, 101)
                myLanguage.ShowDialog()
                myFormParameterStrA = ""
            End If
            Return
        End If
    End Sub

    Private Sub Frm_seekbilling_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character handled so it is not passed on after KeyDown has already
        ' turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        If mChkload Then Return
        SeekData()
    End Sub

    Private Sub TxtYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtYear.Leave
        ' Searches every time focus leaves the year box, whichever mode is selected.
        SeekData()
    End Sub

    ''' <summary>
    ''' Each radio handler runs on both check and uncheck, and it sets the same layout either way.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        ComboMonth.Visible = True
        TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        ComboMonth.Visible = True
        TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        LbMonth.Visible = False
        LbYear.Visible = False
        ComboMonth.Visible = False
        TxtYear.Visible = False
        ' Date-range-only mode hides the search text, because SeekData adds no text filter for it.
        TxtSeek.Visible = False
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        ComboMonth.Visible = True
        TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        LbMonth.Visible = False
        LbYear.Visible = False
        ComboMonth.Visible = False
        TxtYear.Visible = False
        ' Document-number mode keeps the search text visible, because it filters by Docno and the
        ' date range together.
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbMonth.Visible = True
        LbYear.Visible = True
        ComboMonth.Visible = True
        TxtYear.Visible = True
        TxtSeek.Visible = True
    End Sub

    Private Sub ComboBillingstatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBillingstatus.SelectedIndexChanged
        SeekData()
    End Sub

End Class
