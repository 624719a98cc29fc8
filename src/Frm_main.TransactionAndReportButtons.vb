Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form


#Region "ToolsBtnClick"
#Region "ค่าใช่จ่าย-รายได้"
    ''' <summary>
    ''' A new screen added to this region needs all three checks. Leaving out the first lets a
    ''' screen open while the label shows no connection. Leaving out the last lets repeated clicks
    ''' open duplicate windows.
    ''' </summary>
    Private Sub ToolsBtnElectricmeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnElectricmeter.Click
        ' Each handler below runs the same gates in this order: connection, then permission, then
        ' whether the screen is already open. A status label whose first character is "N" stops
        ' the click here with mConnectMsg, so OpenPermission is never called while the label reads
        ' as not connected. Mid on an empty label returns "", which is not "N", so an empty label
        ' lets the click through.
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            ' MessageBox.Show is modal, so the click waits here until the user closes the warning.
            ' Its DialogResult is not read, so any way of closing the box leads to the same exit.
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Without this exit, the click would go on to OpenPermission and construct the screen
            ' even though the label marks the data source as unavailable.
            Exit Sub
        End If
        ' Only the exact result "Y" opens the screen. Any other result ends the click silently,
        ' with no message to the user.
        If OpenPermission("Frm_electricmeter") = "Y" Then
            ' A new instance is created only when CheckForm returns False. When it returns True,
            ' the click creates nothing and shows nothing. Every handler passes the same key
            ' string to OpenPermission and to CheckForm.
            If CheckForm("Frm_electricmeter") = False Then
                ' f2 is only a local variable. After Show, Application.OpenForms and this window's
                ' MdiChildren list the screen, so nothing here has to keep a reference once the
                ' handler returns.
                Dim f2 As New Frm_electricmeter()
                ' MdiParent is set before Show so the screen opens inside this window rather than
                ' as a separate top-level window. Assigning MdiParent throws ArgumentException
                ' unless this form has IsMdiContainer set to True.
                f2.MdiParent = Me
                ' Show is modeless and returns at once. The handler ends while the new screen
                ' stays open, and the user can switch between it and other child screens.
                f2.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The water meter screen goes through the same three gates under its own key "Frm_watermeter".
    ''' Its permission and open-window answers come from separate calls, apart from those for the
    ''' electric meter screen.
    ''' </summary>
    Private Sub ToolsBtnWatermeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnWatermeter.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_watermeter") = "Y" Then
            If CheckForm("Frm_watermeter") = False Then
                Dim f2 As New Frm_watermeter()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The handler does not read sender or e. Opening Frm_otherpay therefore depends only on the
    ''' status label and on what OpenPermission and CheckForm return for "Frm_otherpay".
    ''' </summary>
    Private Sub ToolsBtnOtherpay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnOtherpay.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_otherpay") = "Y" Then
            If CheckForm("Frm_otherpay") = False Then
                Dim f2 As New Frm_otherpay()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The key "Frm_calccard" follows the screen class, not this handler's name, which has the
    ''' words the other way round. Renaming the handler changes nothing. Changing the string changes
    ''' what OpenPermission and CheckForm are asked about.
    ''' </summary>
    Private Sub ToolsBtnCardcalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnCardcalc.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_calccard") = "Y" Then
            If CheckForm("Frm_calccard") = False Then
                Dim f2 As New Frm_calccard()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_calccardedit has its own key, distinct from "Frm_calccard". Opening the edit screen is
    ''' decided by its own OpenPermission call, not by the answer given for the calculation screen.
    ''' </summary>
    Private Sub ToolsBtnCalccardedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnCalccardedit.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_calccardedit") = "Y" Then
            If CheckForm("Frm_calccardedit") = False Then
                Dim f2 As New Frm_calccardedit()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' There is no Try in this handler. An exception from OpenPermission, CheckForm, the
    ''' Frm_billing constructor or Show is not caught here and leaves the click handler.
    ''' </summary>
    Private Sub ToolsBtnBilling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnBilling.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_billing") = "Y" Then
            If CheckForm("Frm_billing") = False Then
                Dim f2 As New Frm_billing()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_billingother and Frm_billing are separate classes opened by separate handlers under
    ''' separate keys. An open Frm_billing window does not stop this handler from reaching its own
    ''' CheckForm call.
    ''' </summary>
    Private Sub ToolsBtnBillingother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnBillingother.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_billingother") = "Y" Then
            If CheckForm("Frm_billingother") = False Then
                Dim f2 As New Frm_billingother()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_pay is constructed with no arguments. Whatever the screen needs to start has to come
    ''' from its own code or shared state, because nothing is handed over from this window.
    ''' </summary>
    Private Sub ToolsBtnPay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnPay.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_pay") = "Y" Then
            If CheckForm("Frm_pay") = False Then
                Dim f2 As New Frm_pay()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Handles clause binds this method to the control's Click event and needs that control
    ''' declared WithEvents. Renaming or removing the control means updating this clause too.
    ''' </summary>
    Private Sub ToolsBtnAccdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnAccdata.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_accdata") = "Y" Then
            If CheckForm("Frm_accdata") = False Then
                Dim f2 As New Frm_accdata()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub
#End Region
#Region "ข้อมูลพื้นฐาน"
    ''' <summary>
    ''' Setup screens such as Frm_apgroupcode are gated exactly like the transaction screens in the
    ''' region above. The region a handler sits in has no effect on how it runs.
    ''' </summary>
    Private Sub mnuApgroupcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApgroupcode.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_apgroupcode") = "Y" Then
            If CheckForm("Frm_apgroupcode") = False Then
                Dim f2 As New Frm_apgroupcode()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Frm_apcode is checked under "Frm_apcode", a different string from "Frm_apgroupcode". The two
    ''' setup screens are gated and tracked apart, even though one key name is contained in the
    ''' other.
    ''' </summary>
    Private Sub mnuApcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApcode.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_apcode") = "Y" Then
            If CheckForm("Frm_apcode") = False Then
                Dim f2 As New Frm_apcode()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Frm_maintainroom also has its own CleckPermission, which can turn off its Save, Delete,
    ''' Print and Design buttons. That is separate from the gate here, which only decides whether
    ''' the window is created at all.
    ''' </summary>
    Private Sub ToolsBtnMaintainroom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnMaintainroom.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_maintainroom") = "Y" Then
            If CheckForm("Frm_maintainroom") = False Then
                Dim f2 As New Frm_maintainroom()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' If CheckForm reports that Frm_arcomplain is already open, this handler neither activates nor
    ''' brings that window forward. Focus stays wherever it was before the click.
    ''' </summary>
    Private Sub ToolsBtnArcomplain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnArcomplain.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_arcomplain") = "Y" Then
            If CheckForm("Frm_arcomplain") = False Then
                Dim f2 As New Frm_arcomplain()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The _1 suffix on the method name has no effect. The Handles clause alone connects it to the
    ''' control's Click event, and the key string alone decides what is checked.
    ''' </summary>
    Private Sub ToolsBtnPersoncode_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnPersoncode.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_personcode") = "Y" Then
            If CheckForm("Frm_personcode") = False Then
                Dim f2 As New Frm_personcode()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the local variable is named Frm instead of f2. The gates, MdiParent assignment and Show
    ''' call behave exactly as in the other handlers.
    ''' </summary>
    Private Sub ToolsBtnTransferroom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnTransferroom.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_transferroom") = "Y" Then
            If CheckForm("Frm_transferroom") = False Then
                Dim Frm As New Frm_transferroom()
                Frm.MdiParent = Me
                Frm.Show()
            End If
        End If
    End Sub
#End Region
#Region "รายงาน"
    ''' <summary>
    ''' Report screens are gated like data screens. Being allowed to open a data screen says nothing
    ''' about its report, because OpenPermission is asked again under the report's own key
    ''' "Frm_reparcard".
    ''' </summary>
    Private Sub mnuReparcard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReparcard.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_reparcard") = "Y" Then
            If CheckForm("Frm_reparcard") = False Then
                Dim f2 As New Frm_reparcard()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' "Frm_reparcardremain" begins with "Frm_reparcard", but both strings are passed whole. The
    ''' two report screens are looked up under distinct keys.
    ''' </summary>
    Private Sub mnuReparcardremain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReparcardremain.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_reparcardremain") = "Y" Then
            If CheckForm("Frm_reparcardremain") = False Then
                Dim f2 As New Frm_reparcardremain()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A second click while Frm_repbilling counts as open does nothing visible. No message says the
    ''' report is already open.
    ''' </summary>
    Private Sub mnuRepbilling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepbilling.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repbilling") = "Y" Then
            If CheckForm("Frm_repbilling") = False Then
                Dim f2 As New Frm_repbilling()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_repbillingdetail receives no filter or report choice from this window. Any selection has
    ''' to be made inside the screen after it opens.
    ''' </summary>
    Private Sub mnuRepbillingdetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepbillingdetail.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repbillingdetail") = "Y" Then
            If CheckForm("Frm_repbillingdetail") = False Then
                Dim f2 As New Frm_repbillingdetail()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The constructor runs before MdiParent is assigned. Code in the Frm_repbillingother
    ''' constructor therefore runs while the screen has no parent.
    ''' </summary>
    Private Sub mnuRepbillingother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepbillingother.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repbillingother") = "Y" Then
            If CheckForm("Frm_repbillingother") = False Then
                Dim f2 As New Frm_repbillingother()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key "Frm_repbillingotherdetail" is the longest of the report keys and must match its
    ''' class name exactly in both calls below.
    ''' </summary>
    Private Sub mnuRepbillingotherdetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepbillingotherdetail.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repbillingotherdetail") = "Y" Then
            If CheckForm("Frm_repbillingotherdetail") = False Then
                Dim f2 As New Frm_repbillingotherdetail()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' DataStatus.Text is read again on every click. A change to the label made elsewhere takes
    ''' effect on the next click without any change here.
    ''' </summary>
    Private Sub mnuRepmeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepmeter.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repmeter") = "Y" Then
            If CheckForm("Frm_repmeter") = False Then
                Dim f2 As New Frm_repmeter()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The connection warning always uses the fixed caption "Message" and the Warning icon. Only
    ''' the text in mConnectMsg differs between languages or settings.
    ''' </summary>
    Private Sub mnuRepotherpay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepotherpay.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repotherpay") = "Y" Then
            If CheckForm("Frm_repotherpay") = False Then
                Dim f2 As New Frm_repotherpay()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_main does not subscribe to events of Frm_repreceivepayment or wait for it to close.
    ''' Anything the report produces stays inside that screen.
    ''' </summary>
    Private Sub mnuRepreceivepayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepreceivepayment.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repreceivepayment") = "Y" Then
            If CheckForm("Frm_repreceivepayment") = False Then
                Dim f2 As New Frm_repreceivepayment()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_repaccdata and Frm_accdata are separate classes with separate keys and handlers. Through
    ''' this code, opening one never opens or blocks the other.
    ''' </summary>
    Private Sub mnuRepaccdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepaccdata.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repaccdata") = "Y" Then
            If CheckForm("Frm_repaccdata") = False Then
                Dim f2 As New Frm_repaccdata()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frm_reppay follows the same order as every handler: the label test, then OpenPermission,
    ''' then CheckForm, and only then the constructor.
    ''' </summary>
    Private Sub mnuReppay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReppay.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_reppay") = "Y" Then
            If CheckForm("Frm_reppay") = False Then
                Dim f2 As New Frm_reppay()
                f2.MdiParent = Me
                f2.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The key passed here, "Frm_repmaintainroom", is a different string from "Frm_maintainroom"
    ''' above. The report and the data screen are checked under separate keys.
    ''' </summary>
    Private Sub ToolsBtnRepmaintainroom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnRepmaintainroom.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_repmaintainroom") = "Y" Then
            If CheckForm("Frm_repmaintainroom") = False Then
                Dim Frm As New Frm_repmaintainroom()
                Frm.MdiParent = Me
                Frm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the last report handler. It uses the Frm variable name like the transfer screen,
    ''' with no difference in behaviour.
    ''' </summary>
    Private Sub ToolsBtnReparcomplain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnReparcomplain.Click
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If OpenPermission("Frm_reparcomplain") = "Y" Then
            If CheckForm("Frm_reparcomplain") = False Then
                Dim Frm As New Frm_reparcomplain()
                Frm.MdiParent = Me
                Frm.Show()
            End If
        End If
    End Sub
#End Region
#Region "เครื่องมือ"
    ''' <summary>
    ''' The backup action goes through the same connection and permission gates as the data screens
    ''' before either backup path runs.
    ''' </summary>
    Private Sub ToolsBtnBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolsBtnBackup.Click
        ' The backup button uses the same label test as the screens. A label starting with "N"
        ' stops both the external backup program and the Frm_backup window.
        If Mid(Me.DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Connection, permission and the open-window check apply to both backup paths. CheckForm
        ' is asked about "Frm_backup" even when the external program is used, so an open
        ' Frm_backup window also blocks the external backup.
        If OpenPermission("Frm_backup") = "Y" Then
            ' For database type 2, this call is the only open-window guard, and it asks about the
            ' Frm_backup window, not about the external program.
            If CheckForm("Frm_backup") = False Then
                ' Database type 2 is backed up by an external program instead of the Frm_backup
                ' window. That process is not an MDI child and this method does not keep track of
                ' it, so every click on this path starts it again.
                If myDatabasetype = 2 Then
                    Dim myBackuppath As String
                    ' The Try covers only building the path and starting the process. A failure
                    ' here shows a message but does not stop later clicks.
                    Try
                        ' The path comes from Application.StartupPath, so the program must sit in
                        ' a Backup folder under the install directory. The current working
                        ' directory has no effect on where it is looked for.
                        myBackuppath = Application.StartupPath & "\Backup\MySqlBackup.exe"
                        ' Process.Start returns without waiting for the backup to finish. The
                        ' click ends while MySqlBackup.exe is still running, and its exit code is
                        ' never read here.
                        Dim myexec As Process = Process.Start(myBackuppath)
                    Catch ex As Exception
                        ' Process.Start throws when the file is missing or cannot be run. The
                        ' message is shown and the click ends with no backup started. mErrorMsg is
                        ' joined directly to ex.Message with no separator, so any spacing has to
                        ' be part of mErrorMsg.
                        MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    ' This branch is reached only after the same CheckForm call above has returned
                    ' False.
                    If CheckForm("Frm_backup") = False Then
                        ' Database type values other than 2, including 0, 1 and any unexpected
                        ' value, all take this path and open the Frm_backup window.
                        Dim f2 As New Frm_backup()
                        f2.MdiParent = Me
                        f2.Show()
                    End If
                End If
            End If
        End If
    End Sub


#End Region
#End Region


End Class
