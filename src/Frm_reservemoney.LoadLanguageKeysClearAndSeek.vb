' Sets up and drives a reserve-money entry form. On load it applies language text, saves the base
' caption and reads the user's permissions, then resets the entry fields. SetLanguage reads a
' comma-separated file named after the form and sends each line, by its first field, to shared
' helpers; message lines become strings used in later dialogs. CleckPermission opens a connection
' of the configured database type and disables toolbar buttons the user is denied. Key handlers
' map Enter and the arrows to focus moves and function keys to save, delete, clear, print and
' close, while a typed or sought document number loads its record through ShowReservemoney.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form

    'Language Table

    Private Sub Frm_Reservemoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myModule.CreateLanguageFileNoGrid(Me, TabControl)
        ' SetLanguage runs before CleckPermission so that mErrorMsg is already loaded if the
        ' permission query fails. mFormtext is then saved from the translated caption, which
        ' ClearText needs to build the mode caption.
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()

    End Sub
    Private Sub SetLanguage()
        Dim mFormfile As String
        Dim reader As System.IO.StreamReader
        Dim intext, mHead As String
        Dim word() As String

        ' For example, a form named Frm_reservemoney reads
        ' StartupPath\Language\Frm_reservemoney.ns. If that file is missing, the designer text and
        ' empty message strings stay in place.
        mFormfile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(mFormfile) Then
            Exit Sub
        End If

        reader = System.IO.File.OpenText(mFormfile)
        Try
            intext = reader.ReadLine()
            Do While Not intext Is Nothing
                ' The first field is the line's kind; for example, "MSG,ERR,..." stores an error
                ' text under the ERR key. Lines whose kind matches none of the tests below are
                ' ignored.
                word = Split(intext, ",")
                mHead = Trim(word(0))
                If mHead = "LAB" Or mHead = "BTN" Or mHead = "CHB" Or mHead = "TOT" Or mHead = "GRB" Or mHead = "TAB" Then
                    myModule.ShowLangText(Me, TabControl, ToolTip, word)
                End If
                If mHead = "RBT" Then
                    myModule.ShowLangRadio(Me, TabControl, word)
                End If
                If mHead = "FRM" Then
                    myModule.ShowLangForm(Me, word)
                End If
                If mHead = "CMB" Then
                    myModule.ShowLangCombo(Me, TabControl, word)
                End If
                If mHead = "TST" Or mHead = "TSP" Then
                    myModule.ShowLangToolStrip(Me, word)
                End If
                If mHead = "MSG" Then
                    If word(1) = "ADD" Then
                        mAddMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "EDT" Then
                        mEditMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "DEL" Then
                        mDeleteMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "WAN" Then
                        mWarningMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "WAN2" Then
                        mWarningMsg2 = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "CHKD" Then
                        mChkDeposit = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "WAN4" Then
                        mWarningMsg4 = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "DUP" Then
                        mDupMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "NFD" Then
                        mNotFoundMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                    If word(1) = "ERR" Then
                        mErrorMsg = myModule.ShowLangMSG(word(1), word)
                    End If
                End If
                intext = reader.ReadLine()
                ' Trim turns Nothing into an empty string, so this check also ends the loop at end
                ' of file. A blank line stops reading even if more lines follow it.
                If Trim(intext).Length = 0 Then
                    Exit Do
                End If
            Loop
            reader.Close()
        Finally
            ' The Finally block releases the file even when a helper throws partway through the
            ' file.
            If Not reader Is Nothing Then
                DirectCast(reader, IDisposable).Dispose()
            End If
        End Try

    End Sub
    Private Sub CleckPermission()
        '------ Select Database Connection (Access,SQL Server,MySql)--------
        Select Case myDatabasetype
            ' 0 is Access through OleDb, 1 is SQL Server and 2 is MySQL. The shared myConn and
            ' myCmd are replaced on every call.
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

        Dim mySelect As String = ""
        Dim myFormname As String = Me.Name
        Try

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            '------ Add,Edit,Delete,Print,Design Premission--------
            Dim mParamUser As String = "@Usercode"
            Dim mParamForm As String = "@Formname"
            ' OleDb binds "?" placeholders by position rather than by name. The parameters are
            ' therefore added in the same order as they appear in the SQL, user first and form
            ' second.
            If myDatabasetype = 0 Then
                mParamUser = "?"
                mParamForm = "?"
            End If
            mySelect = "Select * From Permission Where Usercode=" & mParamUser & " "
            mySelect = mySelect & "And Formname=" & mParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySelect
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", myFormname)
            End With
            mySqldr = myCmd.ExecuteReader
            ' Only the first matching row is read. HasRows is false when the user has no
            ' permission row, and then every button keeps its designer state.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each flag is uppercased, so "n" and "N" both deny. Only the exact value "N"
                ' disables a button; any other value, including an empty one, leaves it enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save is disabled only when both add and edit are denied, because the one button
                ' serves both actions.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then myConn.Close()

            End If
            myConn.Close()
        Catch ex As Exception
            ' mErrorMsg comes from the ERR line of the language file and is empty when that line
            ' is absent.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        End Try
    End Sub
    Private Sub Frm_Reservemoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Enter and Down move focus to the next control by sending Tab, and Up moves back by
        ' sending Shift+Tab.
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
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' SwitchMode rewrites the caption to show the other mode.
            Me.Text = myModule.SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            '---------- Set Language ------------
            If myVersion <> "SS" Then
                ' The language dialog receives this form's name through the shared
                ' myFormParameterStrA. The dialog is not offered when myVersion is "SS".
                myFormParameterStrA = Me.Name
                Dim myShow As New Frm_language
                myShow.Location = New System.Drawing.Point(myScreenX, myScreenY)
                myShow.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_Reservemoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallowing the Enter character keeps Enter from being processed again after KeyDown has
        ' already turned it into a Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        ' The caption is built from the saved base text rather than from the current caption.
        Me.Text = myModule.SetMode(mFormtext, "Add")
        mChkrundoc = "N"

        TxtDocno.Text = ""
        TxtDays.DateTime = Date.Now
        TxtTimes.Time = CDate(Timenow())

        TxtRoomcode.Text = ""
        TxtArcarddoc.Text = ""
        TxtDoccode.Text = ""
        TxtDoctitle.Text = ""
        TxtDocname.Text = ""
        TxtDocaddr1.Text = ""
        TxtDocaddr2.Text = ""
        TxtDoctel.Text = ""
        TxtDocemail.Text = ""
        TxtDocidcard.Text = ""
        TxtDocbranchcode.Text = ""
        TxtPart.Text = ""
        TxtComments.Text = ""
        TxtRecvreserve.Value = 0
        TxtPayreserve.Value = 0
        ' The account lookup is reset to code "14" and the book lookup to an empty code.
        ShowAcccode("14")
        ShowBookcode("")
        TxtDocno.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the field with non-blank text loads the record with that document number.
        If Trim(TxtDocno.Text).Length > 0 Then ShowReservemoney(TxtDocno.Text)
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myShow As New Frm_seekreservemoney
        myShow.Location = New System.Drawing.Point(myScreenX, myScreenY)
        myShow.ShowDialog(Me)
        ' The seek dialog returns its choice through the shared myFormParameterStrA, which is read
        ' after the dialog closes. A blank value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowReservemoney(myFormParameterStrA)
        End If
    End Sub

End Class
