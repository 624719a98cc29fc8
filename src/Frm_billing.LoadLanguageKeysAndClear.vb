' Prepares the billing form when it loads and returns it to a blank new-document state on demand.
' Load runs its steps in a set order: translated captions and message texts come from a per-form
' language file, then the current user's permission row disables toolbar actions or closes the
' form, then every field is reset. The translated title is stored once so each later reset
' rebuilds the mode label from the same base text. Form-level key handling turns Enter and the
' arrow keys into focus moves and maps function keys to save, delete, clear, print and close.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

#Region "Language"

    Private Sub Frm_billing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Taken after SetLanguage, so this holds the translated title, and ClearText always passes
        ' SetMode this same base text.
        mFormtext = Me.Text
        ' Runs after SetLanguage so that mErrorMsg already holds the translated prefix if the
        ' permission query fails.
        CleckPermission()
        ClearText()
    End Sub

    Private Sub SetLanguage()
        Dim mRecord As String
        Dim mItem As String
        Dim mReadstr() As String
        ' For example, StartupPath\Language\Frm_billing.ns, because Me.Name is the form's name.
        Dim mFilename As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        ' With no file, the designer captions and combo items stay as they are.
        If File.Exists(mFilename) = False Then
            Exit Sub
        Else

            ' Cleared so that the CMB records refill these combos instead of adding to their
            ' design-time items.
            ComboMonth.Items.Clear()
            ComboSaletype.Items.Clear()
            ComboTaxtype.Items.Clear()
            ComboRefdoctype.Items.Clear()

            Using mySTR As StreamReader = File.OpenText(mFilename)

                ComboTaxtype.Items.Clear()
                ComboMonth.Items.Clear()

                mRecord = mySTR.ReadLine
                Do Until (mRecord Is Nothing)
                    ' Each line is comma-separated, and its first field is a record type that
                    ' chooses which helper applies the rest of the fields.
                    mReadstr = Split(mRecord, ",")
                    mItem = Trim(mReadstr(0))
                    If mItem = "LAB" Or mItem = "BTN" Or mItem = "CHB" Or mItem = "TOT" _
                       Or mItem = "GRB" Or mItem = "TAB" Then
                        ShowLangText(Me, Me.TabControl, ToolTip, mReadstr)
                    End If
                    If mItem = "RBT" Then ShowLangRadio(Me, Me.TabControl, mReadstr)
                    If mItem = "CMB" Then ShowLangCombo(Me, Me.TabControl, mReadstr)
                    If mItem = "FRM" Then ShowLangForm(Me, mReadstr)
                    If mItem = "TST" Or mItem = "TSP" Then ShowLangToolStrip(Me, mReadstr)
                    If mItem = "GRD" Then ShowLangGrid(Me, Me.GridView, mReadstr)
                    ' The second field names the message key, and the matching form variable gets
                    ' the text. Keys not listed here are ignored.
                    If mItem = "MSG" Then
                        If mReadstr(1) = "ADD" Then mAddMsg = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "EDT" Then mEditMsg = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN" Then mWarningMsg = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "CLP" Then mDeletePicture = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "DUP" Then mDupMsg = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mReadstr(1), mReadstr)
                        If mReadstr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mReadstr(1), mReadstr)
                    End If
                    mRecord = mySTR.ReadLine
                    ' Reading stops at the first blank line, so any records after it are skipped.
                    ' At end of file, Trim(Nothing) gives an empty string, which ends the loop the
                    ' same way.
                    If Trim(mRecord).Length = 0 Then Exit Do
                Loop

                mySTR.Close()

            End Using

        End If

    End Sub

#End Region

    Private Sub CleckPermission()

        ' Chooses the provider: 0 for OleDb, 1 for SQL Server, 2 for MySQL. Any other value keeps
        ' the shared connection and command that were already set.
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

        Dim mySQL As String = ""
        Dim myForm As String = Me.Name
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position, so the Usercode parameter must be added
            ' before Formname. The parameter names only matter for the other two providers.
            If myDatabasetype = 0 Then
                mySQL = "Select * From Permission Where Usercode=? And Formname=?"
            Else
                mySQL = "Select * From Permission Where Usercode=@Usercode And Formname=@Formname"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                ' Appending "" turns a Nothing user code into an empty string.
                mParam.Value = myUserCode & ""
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = myForm
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
                ' Clearing the parameters after the reader opens leaves the shared command ready
                ' for its next query.
                .Parameters.Clear()
            End With
            ' Only the first matching row is used.
            mySqldr.Read()

            ' With no permission row, every toolbar button stays enabled and the form stays open.
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Values are upper-cased first, so "n" also counts as a denial, while empty or any
                ' other value allows the action. Save is disabled only when adding and editing are
                ' both denied.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Posts Close to the message loop, so the form closes after the Load handler
                    ' has finished.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If

            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, and Up sends Shift+Tab to move back. Each of
    ''' these exits early, so no function-key check runs on the same key.
    ''' </summary>
    Private Sub Frm_billing_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If

        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)

        ' Ctrl+L opens the language editor as a dialog, passing this form's name through the
        ' shared myFormParameterStrA. It is skipped when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frmLanguage As New Frm_language
                frmLanguage.Location = New Point(129, 101)
                frmLanguage.ShowDialog()
            End If
        End If

    End Sub

    Private Sub Frm_billing_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled, so its character does not reach the focused control after
        ' KeyDown has already turned it into a Tab.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        mChkdoc = False
        TxtDocno.Text = ""
        TxtDays.DateTime = DateTime.Now
        TxtTimes.Time = Timenow()
        TxtDateline.DateTime = DateTime.Now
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

        ' mySetTax values "1" to "3" pick combo items 0 to 2. Any other value leaves the current
        ' tax type selected.
        If mySetTax = "1" Then
            ComboTaxtype.SelectedIndex = 0
        ElseIf mySetTax = "2" Then
            ComboTaxtype.SelectedIndex = 1
        ElseIf mySetTax = "3" Then
            ComboTaxtype.SelectedIndex = 2
        End If

        ' The zero set above is replaced here by the configured default rate.
        TxtTaxrate.Value = myTaxrate
        ComboSaletype.SelectedIndex = 0
        LbStatus.Text = ""
        LbRemaininsure.Text = "0.00"
        LbRemainreserve.Text = "0.00"
        LbRemaindeposit.Text = "0.00"
        TxtDocno.Focus()
        ' Month() returns 1 to 12, which maps to item indexes 0 to 11. For example, March selects
        ' index 2.
        ComboMonth.SelectedIndex = Month(Date.Now) - 1
        Dim myYear As Integer = Date.Now.Year
        TxtYear.Text = myYear
        ' For Thai, the Gregorian year becomes the Buddhist year by adding 543, for example 2024
        ' becomes 2567. The check below 2500 stops a year that is already Buddhist from being
        ' shifted again.
        If myLanguage = "TH" Then
            If myYear < 2500 Then TxtYear.Text = myYear + 543
        End If
        ShowBookcode("")
        mChkrunTempdoc = "N"
        mChkrundoc = "N"
        mStatus = "N"
    End Sub

End Class
