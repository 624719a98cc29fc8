' Loads the current user's rights for this form, handles keyboard shortcuts, and resets the form
' to a blank entry. CleckPermission picks a provider from myDatabasetype and reads the Permission
' row matching myUserCode and the form's Name. It then disables toolbar buttons, or closes the
' form, wherever a right is "N". The KeyDown handler turns Enter and the arrow keys into Tab
' navigation and maps function keys to save, cancel-delete, clear, print, design, close and mode
' switching. ClearText puts every field back to its default for a new record, and
' myFormParameterStrA carries values to and from the dialogs opened here.
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

#Region "My sub procedure"

    Private Sub CleckPermission()
        ' Myconn and myCmd are built for provider 0, 1 or 2; any other value leaves whatever
        ' objects they already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End Select

        Dim mChkSQL As String = ""
        Dim mFormname = Me.Name
        Dim mParam As Object

        Try
            ' The connection is closed first because a connection string can only be assigned
            ' while the connection is closed.
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds the ? placeholders by position, so the parameters must be added as
            ' Usercode and then Formname; the @ names only matter for the other providers.
            If myDatabasetype = 0 Then
                mChkSQL = "Select * From Permission Where Usercode=? "
                mChkSQL = mChkSQL & "And Formname=?"
            Else
                mChkSQL = "Select * From Permission Where Usercode=@Usercode "
                mChkSQL = mChkSQL & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mChkSQL
                .Connection = myConn
                ' The parameter is held as Object and set late-bound, so the same lines work for
                ' every provider's parameter type.
                mParam = .CreateParameter()
                mParam.ParameterName = "@Usercode"
                ' Concatenating onto "" turns a Nothing user code into an empty string, so the
                ' parameter never carries a null.
                mParam.Value = "" & myUserCode
                .Parameters.Add(mParam)
                mParam = .CreateParameter()
                mParam.ParameterName = "@Formname"
                mParam.Value = "" & mFormname
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read, and with no row nothing is disabled, so every
            ' button stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Each flag is upper-cased and tested only against "N", so "n" also denies a
                ' right, while an empty or any other value allows it.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled when either adding or editing is allowed, because one button
                ' serves both.
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If

                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If

                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If

                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If

                ' Without the open right the form closes at once, after the connection is shut;
                ' the later Close on the already closed connection has no effect.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()

        Catch ex As Exception
            ' Any failure, such as a missing column or a refused connection, shows a warning and
            ' leaves the buttons as they were.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

#End Region

    Private Sub Frm_arcard_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim frm1 As Frm_chkcancelcard

        ' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab to move back.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()

        ElseIf e.KeyCode = Keys.F3 Then
            ' Cancelling needs a document number; after the dialog closes, DeleteData runs only if
            ' myFormParameterStrA holds a non-blank value.
            If Trim(TxtArcarddoc.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            frm1 = New Frm_chkcancelcard
            frm1.ShowDialog(Me)

            If Trim(myFormParameterStrA).Length > 0 Then
                DeleteData(myFormParameterStrA)
            End If

        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()

        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 passes "P" and F6 passes "D" to the same PrintData routine.
            PrintData("P")

        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")

        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)

        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm2 As New Frm_language
                frm2.Location = New Point(129, 101)
                frm2.ShowDialog()
            End If
        End If

        Exit Sub
    End Sub

    Private Sub Frm_arcard_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' This stops the Enter character itself from reaching the focused control, since KeyDown
        ' has already turned the key into a Tab.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Returns the form to Add mode with today's date and time, the configured rates and default
    ''' combo choices.
    ''' </summary>
    Private Sub ClearText()
        Dim mYear As Integer

        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtArcarddoc.Text = ""
        SetGroupdoc()

        TxtDays.DateTime = Date.Now
        TxtTimes.Time = Timenow()

        TxtContractday.DateTime = Date.Now
        TxtRoomcode.Text = ""
        TxtRoomname.Text = ""
        TxtRoomtypecode.Text = ""
        TxtFloorcode.Text = ""
        TxtBuildcode.Text = ""
        TxtDoccode.Text = ""
        TxtDoctitle.Text = ""
        TxtDocname.Text = ""
        TxtDocaddr1.Text = ""
        TxtDocaddr2.Text = ""
        TxtDoctel.Text = ""
        TxtDocfax.Text = ""
        TxtDocemail.Text = ""
        TxtDocwebsite.Text = ""
        TxtDocidcard.Text = ""
        TxtDocvisa.Text = ""
        TxtDocpassport.Text = ""
        TxtDocbirthday.Text = ""
        TxtDocbranchcode.Text = ""
        SetNationcode()
        SetOcccode()

        LbStatus.Text = ""

        ComboRenttype.SelectedIndex = 0
        ' The contract period defaults to the first day of the current month through today.
        TxtBegindaycontract.DateTime = New Date(Date.Now.Year, Date.Now.Month, 1)
        TxtEnddaycontract.DateTime = Date.Now
        ComboCheckendday.SelectedIndex = 0

        ' A mySetTax of "1", "2" or "3" selects tax type 0, 1 or 2, and only "3" switches the
        ' three calculation combos to index 1; any other value leaves all four combos as they
        ' were.
        If mySetTax = "1" Then
            ComboTaxtype.SelectedIndex = 0
            ComboRenttaxcalc.SelectedIndex = 0
            ComboWatertaxcalc.SelectedIndex = 0
            ComboElectrictaxcalc.SelectedIndex = 0
        ElseIf mySetTax = "2" Then
            ComboTaxtype.SelectedIndex = 1
            ComboRenttaxcalc.SelectedIndex = 0
            ComboWatertaxcalc.SelectedIndex = 0
            ComboElectrictaxcalc.SelectedIndex = 0
        ElseIf mySetTax = "3" Then
            ComboTaxtype.SelectedIndex = 2
            ComboRenttaxcalc.SelectedIndex = 1
            ComboWatertaxcalc.SelectedIndex = 1
            ComboElectrictaxcalc.SelectedIndex = 1
        End If
        TxtTaxrate.Value = myTaxrate

        TxtPayday.Value = Date.Now.Day
        mYear = Date.Now.Year
        TxtYear.Text = mYear
        ' For Thai the year is shown in the Buddhist era by adding 543; a year already at 2500 or
        ' more is assumed to be in that era and is left as is.
        If myLanguage = "TH" Then
            If mYear < 2500 Then
                TxtYear.Text = mYear + 543
            End If
        End If
        ' The combo's items are zero-based, so month 1 maps to index 0 and month 12 to index 11.
        ComboMonth.SelectedIndex = Date.Now.Month - 1
        TxtContractmin.Value = 0
        ComboCardstatus.SelectedIndex = 0

        TxtRentmoney.Value = 0

        ComboWatertype.SelectedIndex = 0
        TxtWatercondition.Text = ""
        TxtWaterfixrate.Value = 0
        TxtWaterrate.Value = myWaterrate
        TxtWaterbegin.Value = 0

        ComboElectrictype.SelectedIndex = 0
        TxtElectriccondition.Text = ""
        TxtElectricfixrate.Value = 0
        TxtElectricrate.Value = myElectricrate
        TxtElectricbegin.Value = 0

        TxtTotalrecvdeposit.Value = 0
        TxtTotalpaydeposit.Value = 0
        TxtTotaldepositmoney.Value = 0

        TxtTotalrecvreserve.Value = 0
        TxtTotalpayreserve.Value = 0
        TxtTotalreservemoney.Value = 0

        TxtTotalrecvinsure.Value = 0
        TxtTotalpayinsure.Value = 0
        TxtTotalinsuremoney.Value = 0
        TxtComments.Text = ""
        ChkPrinttype.Checked = False

        SetTemp()
        ' Focus is requested again after switching to TabPage1, because a control on a hidden tab
        ' page cannot take focus.
        TxtRoomcode.Focus()
        TabControl.SelectedTab = TabPage1
        TxtRoomcode.Focus()
    End Sub

End Class
