' Event handlers on the main MDI form for its menu items, toolbar buttons, quick-access buttons
' and status bar, and most of them open a child window. The usual path has three checks. It stops
' if the first character of DataStatus.Text is "N". It asks OpenPermission about the form's name
' and goes on only when the answer is "Y". It asks CheckForm about the same name and creates
' nothing when that returns True. Only then is a new form made an MDI child of this window and
' shown. The calculator, about and connection windows skip the status and permission checks. The
' rest of the handlers cycle the DotNetBar colour style, hide the window to the notification area
' and restore it, toggle the embedded browser, and turn maximizing into a switch between two sizes
' tracked in mFormSizeStatus.
Imports System.Management
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    '================ Menu Log in =================
    Private Sub ButtonItemLogin_Click(sender As Object, e As EventArgs) Handles ButtonItemLogin.Click
        ' Only the first character of the status label is compared, so any status text beginning
        ' with "N" blocks the login with a fixed message, and every other first character lets it
        ' continue.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show("ไม่สามารถติดต่อกับฐานข้อมูล โปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Anything other than the exact string "Y" from OpenPermission ends the click silently,
        ' with no message shown.
        If OpenPermission("Frm_login") = "Y" Then
            If Not (CheckForm("Frm_login")) Then
                Dim mFrm As New Frm_login
                ' The login dialog is placed at the shared myScreenX/myScreenY position rather
                ' than wherever Windows would choose.
                mFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                ' ShowDialog blocks until the login form closes, so myFormParameterStrA is read
                ' only after that form has had its chance to set it.
                mFrm.ShowDialog(Me)
                ' A zero-length myFormParameterStrA after the dialog closes the whole main form.
                ' Otherwise the value is framed for the status bar, so "admin" becomes "[ User
                ' Name : admin ]".
                If myFormParameterStrA.Length = 0 Then
                    Me.Close()
                Else
                    UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The calculator needs no database status or permission, so CheckForm is its only gate.
    ''' </summary>
    Private Sub ButtonItemCal_Click(sender As Object, e As EventArgs) Handles ButtonItemCal.Click
        If (CheckForm("Frm_calculator")) Then
            Exit Sub
        End If

        Dim myfrm As New Frm_calculator
        ' Setting MdiParent before Show keeps the calculator inside the main window. Show is
        ' non-modal and returns at once.
        myfrm.MdiParent = Me
        myfrm.Show()
    End Sub

    '================ Menu  HELP ==================
    Private Sub ButtonItemHelp_Click(sender As Object, e As EventArgs) Handles ButtonItemHelp.Click
        Try
            ' The path is built from StartupPath, the folder of the running executable, so the PDF
            ' must sit beside the program.
            Dim htmlFile = System.Windows.Forms.Application.StartupPath + "\Helpprogram.pdf"
            ' Process.Start hands the file to the shell's associated viewer. A missing file or a
            ' missing viewer raises an exception, which is caught below. The returned process is
            ' not used afterwards.
            Dim myps As System.Diagnostics.Process = System.Diagnostics.Process.Start(htmlFile)
        Catch ex As Exception
            ' The exception text is appended to the shared mErrorMsg prefix so the user sees why
            ' the help could not open.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    '================ Menu ABOUT ==================
    Private Sub ButtonItemAbout_Click(sender As Object, e As EventArgs) Handles ButtonItemAbout.Click
        ' The about window opens without any status or permission check, at most one instance at a
        ' time as decided by CheckForm.
        If (CheckForm("Frm_about")) Then
            Exit Sub
        End If

        Dim myfrm As New Frm_about
        myfrm.MdiParent = Me
        myfrm.Show()
    End Sub

    Private Sub ButtonItemColor_Click(sender As Object, e As EventArgs) Handles ButtonItemColor.Click

        ' The style cycles Black to Blue to Silver and back to Black. For example, two clicks
        ' starting from Black leave Silver. Any style outside these three is left unchanged by the
        ' empty Else.
        If StyleManager.ManagerStyle = eStyle.Office2007Black Then
            StyleManager.ManagerStyle = eStyle.Office2007Blue
        ElseIf StyleManager.ManagerStyle = eStyle.Office2007Blue Then
            StyleManager.ManagerStyle = eStyle.Office2007Silver
        ElseIf StyleManager.ManagerStyle = eStyle.Office2007Silver Then
            StyleManager.ManagerStyle = eStyle.Office2007Black
        Else
        End If

    End Sub
    '================ Menu WEB SITE==================
    Private Sub ButtonItemWeb_Click(sender As Object, e As EventArgs) Handles ButtonItemWeb.Click
        ' The fixed web address opens in the default browser through the shell.
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    '======================PULLDOWN MENU EXIT===================== 

    Private Sub ButtonItemExit_Click(sender As Object, e As EventArgs) Handles ButtonItemExit.Click
        ' Closing the main form also closes every MDI child open inside it.
        Me.Close()
    End Sub
    '======================TOOLBOX MENU===================== 
    '================ Tool About ==================

    Private Sub ControlBtnAbout_Click(sender As Object, e As EventArgs) Handles ControlBtnAbout.Click
        ' The toolbar about button repeats the menu about handler step for step.
        If (CheckForm("Frm_about")) Then
            Exit Sub
        End If

        Dim myfrm As New Frm_about
        myfrm.MdiParent = Me
        myfrm.Show()
    End Sub

    '================ Tool HELP ==================
    Private Sub ControlBtnHelp_Click(sender As Object, e As EventArgs) Handles ControlBtnHelp.Click
        ' The toolbar help button repeats the menu help handler, including its error message.
        Try
            Dim htmlFile = System.Windows.Forms.Application.StartupPath + "\Helpprogram.pdf"
            Dim myps As System.Diagnostics.Process = System.Diagnostics.Process.Start(htmlFile)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' The toolbar calculator button repeats the menu calculator handler.
    ''' </summary>
    Private Sub ControlBtnCal_Click(sender As Object, e As EventArgs) Handles ControlBtnCal.Click
        If (CheckForm("Frm_calculator")) Then
            Exit Sub
        End If

        Dim myfrm As New Frm_calculator
        myfrm.MdiParent = Me
        myfrm.Show()
    End Sub
    '==================== end Tool Box Menu =================

    '======================== Tool Hide ========================
    Private Sub ControlBtnHide_Click(sender As Object, e As EventArgs) Handles ControlBtnHide.Click

        ' The form is hidden first and the tray icon is shown afterwards. Clicking that icon in
        ' NotifyIcon_Click is the way back to the form.
        Hide()

        ' icon on taskbar
        NotifyIcon.Icon = Icon

        ' Reusing the form's own Icon and Text keeps the tray entry recognisable as this program.
        NotifyIcon.BalloonTipIcon = ToolTipIcon.Info

        ' make it visible
        NotifyIcon.Visible = True

        ' hover string
        NotifyIcon.Text = Text

        ' popped up title string
        NotifyIcon.BalloonTipTitle = "Message"

        ' popped up text string
        NotifyIcon.BalloonTipText = Text

        ' show popped up string
        NotifyIcon.ShowBalloonTip(20)

    End Sub

    ''' <summary>
    ''' Restores the window hidden by ControlBtnHide_Click and removes the tray icon again, so the
    ''' icon is visible only while the form is hidden.
    ''' </summary>
    Private Sub NotifyIcon_Click(sender As Object, e As EventArgs) Handles NotifyIcon.Click

        ' show up
        Show()

        ' shutup
        NotifyIcon.Visible = False
    End Sub
    '================= end Tool Hide =====================
    Private Sub ControlBtnExit_Click(sender As Object, e As EventArgs) Handles ControlBtnExit.Click
        ' Closes the main form, the same as the menu exit.
        Me.Close()
    End Sub
    '================ End Tool ==================

    '================ Quick Access Button ==================
    Private Sub BtnQConnect_Click(sender As Object, e As EventArgs) Handles BtnQConnect.Click
        ' The connection window skips the status check, so it still opens while the status text
        ' begins with "N".
        If (CheckForm("Frm_datalogin")) Then
            Exit Sub
        End If

        Dim myfrm As New Frm_datalogin
        myfrm.MdiParent = Me
        myfrm.Show()
    End Sub

    ''' <summary>
    ''' Follows the same steps as the menu login, but the blocked-status message comes from
    ''' mConnectMsg instead of a literal.
    ''' </summary>
    Private Sub BtnQLogin_Click(sender As Object, e As EventArgs) Handles BtnQLogin.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_login") = "Y" Then
            If Not (CheckForm("Frm_login")) Then
                Dim mFrm As New Frm_login
                mFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                mFrm.ShowDialog(Me)
                ' As in the menu login, an empty user name after the dialog closes the main form.
                If myFormParameterStrA.Length = 0 Then
                    Me.Close()
                Else
                    UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the same address as the menu web item.
    ''' </summary>
    Private Sub BtnQWeb_Click(sender As Object, e As EventArgs) Handles BtnQWeb.Click
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    '================ Status Bar ==================
    Private Sub MainStatus_Click(sender As Object, e As EventArgs) Handles MainStatus.Click
        ' Each click on the status bar flips the embedded browser between filling the client area
        ' and being hidden.
        If WebBrowser.Visible = True Then


            ' Dock is cleared before hiding so the hidden browser no longer claims the fill area.
            WebBrowser.Dock = System.Windows.Forms.DockStyle.None
            WebBrowser.Visible = False

        Else

            ' Dock Fill is set when the browser is shown so it stretches over the whole client
            ' area.
            WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
            WebBrowser.Visible = True

        End If
    End Sub

    '================ Right side of toolbar ==================
    Private Sub ControlBtnLang_Click(sender As Object, e As EventArgs) Handles ControlBtnLang.Click

        ' A new language dialog is created on every click, with no status, permission or CheckForm
        ' check. It is modal but shown without an owner.
        Dim mFrm As New Frm_setlanguage
        mFrm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        mFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The first quick button opens the same Frm_arcard as ToolsBtnArcard_Click, behind the same
    ''' checks.
    ''' </summary>
    Private Sub BtnQ1_Click(sender As Object, e As EventArgs) Handles BtnQ1.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The name passed to OpenPermission and to CheckForm matches the form's class name, so
        ' renaming a form means changing both strings.
        If OpenPermission("Frm_arcard") = "Y" Then
            If Not (CheckForm("Frm_arcard")) Then
                Dim myfrm As New Frm_arcard
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens Frm_calccard after the status, permission and single-instance checks.
    ''' </summary>
    Private Sub BtnQ2_Click(sender As Object, e As EventArgs) Handles BtnQ2.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_calccard") = "Y" Then
            If Not (CheckForm("Frm_calccard")) Then
                Dim myfrm As New Frm_calccard
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Frm_billing after the same three checks.
    ''' </summary>
    Private Sub BtnQ3_Click(sender As Object, e As EventArgs) Handles BtnQ3.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_billing") = "Y" Then
            If Not (CheckForm("Frm_billing")) Then
                Dim myfrm As New Frm_billing
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_accdata after the same three checks.
    ''' </summary>
    Private Sub BtnQ4_Click(sender As Object, e As EventArgs) Handles BtnQ4.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_accdata") = "Y" Then
            If Not (CheckForm("Frm_accdata")) Then
                Dim myfrm As New Frm_accdata
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Frm_showanalysis after the same three checks.
    ''' </summary>
    Private Sub BtnQ5_Click(sender As Object, e As EventArgs) Handles BtnQ5.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If OpenPermission("Frm_showanalysis") = "Y" Then
            If Not (CheckForm("Frm_showanalysis")) Then
                Dim myfrm As New Frm_showanalysis
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    '============ SECTION 1 Tool ==============================

    Private Sub ToolsBtnCompany_Click(sender As Object, e As EventArgs) Handles ToolsBtnCompany.Click
        ' Opens Frm_company after the same three checks.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_company") = "Y" Then
            If Not (CheckForm("Frm_company")) Then
                Dim myfrm As New Frm_company
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_docno after the same three checks.
    ''' </summary>
    Private Sub ToolsBtnDocno_Click(sender As Object, e As EventArgs) Handles ToolsBtnDocno.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_docno") = "Y" Then

            If Not (CheckForm("Frm_docno")) Then
                Dim myfrm As New Frm_docno
                myfrm.MdiParent = Me
                myfrm.Show()
            End If

        End If


    End Sub
    '============ SECTION 14 Menu ==============================
    Private Sub ButtonItemUnregis_Click(sender As Object, e As EventArgs) Handles ButtonItemUnregis.Click
        ' The unregister dialog appears only when myUserCode is exactly "NS". For every other code
        ' the click does nothing and shows no message.
        If myUserCode = "NS" Then
            Dim mFrm As New Frm_unregister
            mFrm.ShowDialog(Me)

        End If
    End Sub
    ''' <summary>
    ''' Opens Frm_permission after the same status, permission and single-instance checks.
    ''' </summary>
    Private Sub ToolsBtnPermit_Click(sender As Object, e As EventArgs) Handles ToolsBtnPermit.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_permission") = "Y" Then

            If Not (CheckForm("Frm_permission")) Then
                Dim myfrm As New Frm_permission
                myfrm.MdiParent = Me
                myfrm.Show()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_programlog after the same three checks.
    ''' </summary>
    Private Sub ToolsBtnProgramlog_Click(sender As Object, e As EventArgs) Handles ToolsBtnProgramlog.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_programlog") = "Y" Then
            If Not (CheckForm("Frm_programlog")) Then
                Dim myfrm As New Frm_programlog
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Identical to the quick connect button: the only gate is CheckForm on Frm_datalogin.
    ''' </summary>
    Private Sub ToolsBtnConn_Click(sender As Object, e As EventArgs) Handles ToolsBtnConn.Click
        If (CheckForm("Frm_datalogin")) Then
            Exit Sub
        End If

        Dim myfrm As New Frm_datalogin
        myfrm.MdiParent = Me
        myfrm.Show()
    End Sub

    '=================================================

    Private Sub Frm_main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'Replace the Form overide of OnResize
        If WindowState = FormWindowState.Maximized Then
            ' Setting Normal inside Resize raises Resize again, but that second call finds Normal
            ' and falls through the empty Else, so there is no loop. The standard maximized state
            ' is never kept.
            WindowState = FormWindowState.Normal
            ' mFormSizeStatus alternates each time the window is maximized. Starting from False,
            ' the first maximize calls SetFormMax and sets True, and the next one calls SetFormMin
            ' and sets False.
            If mFormSizeStatus = True Then
                SetFormMin()
                mFormSizeStatus = False
            Else
                SetFormMax()
                mFormSizeStatus = True
            End If
        Else
        End If
    End Sub

    '=================== Section 2 =================
    Private Sub mnuRoomtypecode_Click(sender As Object, e As EventArgs) Handles mnuRoomtypecode.Click
        ' Opens Frm_roomtypecode after the status, permission and single-instance checks.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_roomtypecode") = "Y" Then
            If Not (CheckForm("Frm_roomtypecode")) Then
                Dim myfrm As New Frm_roomtypecode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Frm_floorcode after the same three checks.
    ''' </summary>
    Private Sub mnuFloorcode_Click(sender As Object, e As EventArgs) Handles mnuFloorcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_floorcode") = "Y" Then
            If Not (CheckForm("Frm_floorcode")) Then
                Dim myfrm As New Frm_floorcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Frm_buildcode after the same three checks.
    ''' </summary>
    Private Sub mnuBuildcode_Click(sender As Object, e As EventArgs) Handles mnuBuildcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_buildcode") = "Y" Then
            If Not (CheckForm("Frm_buildcode")) Then
                Dim myfrm As New Frm_buildcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Frm_roomcode after the same three checks.
    ''' </summary>
    Private Sub mnuRoomcode_Click(sender As Object, e As EventArgs) Handles mnuRoomcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_roomcode") = "Y" Then

            If Not (CheckForm("Frm_roomcode")) Then
                Dim myfrm As New Frm_roomcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If

        End If
    End Sub

    ' ============== Section 3 ======================
    Private Sub mnuCondition_Click(sender As Object, e As EventArgs) Handles mnuCondition.Click
        ' Opens Frm_condition after the same three checks.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_condition") = "Y" Then
            If Not (CheckForm("Frm_condition")) Then
                Dim myfrm As New Frm_condition
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Frm_groupdoc after the same three checks.
    ''' </summary>
    Private Sub mnuGroupdoc_Click(sender As Object, e As EventArgs) Handles mnuGroupdoc.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_groupdoc") = "Y" Then
            If Not (CheckForm("Frm_groupdoc")) Then
                Dim myfrm As New Frm_groupdoc
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Frm_bookcode after the same three checks.
    ''' </summary>
    Private Sub mnuBookcode_Click(sender As Object, e As EventArgs) Handles mnuBookcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_bookcode") = "Y" Then
            If Not (CheckForm("Frm_bookcode")) Then
                Dim myfrm As New Frm_bookcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_acccode after the same three checks.
    ''' </summary>
    Private Sub mnuAcccode_Click(sender As Object, e As EventArgs) Handles mnuAcccode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_acccode") = "Y" Then
            If Not (CheckForm("Frm_acccode")) Then
                Dim myfrm As New Frm_acccode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_personcode with the same status, permission and single-instance checks as the
    ''' other code-table windows.
    ''' </summary>
    Private Sub ToolsBtnPersoncode_Click(sender As Object, e As EventArgs)
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_personcode") = "Y" Then
            If Not (CheckForm("Frm_personcode")) Then
                Dim myfrm As New Frm_personcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_argroupcode after the same three checks.
    ''' </summary>
    Private Sub mnuArgroupcode_Click(sender As Object, e As EventArgs) Handles mnuArgroupcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_argroupcode") = "Y" Then
            If Not (CheckForm("Frm_argroupcode")) Then
                Dim myfrm As New Frm_argroupcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_nationcode after the same three checks.
    ''' </summary>
    Private Sub mnuNationcode_Click(sender As Object, e As EventArgs) Handles mnuNationcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_nationcode") = "Y" Then
            If Not (CheckForm("Frm_nationcode")) Then
                Dim myfrm As New Frm_nationcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens Frm_occcode after the same three checks.
    ''' </summary>
    Private Sub mnuOcccode_Click(sender As Object, e As EventArgs) Handles mnuOcccode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_occcode") = "Y" Then
            If Not (CheckForm("Frm_occcode")) Then
                Dim myfrm As New Frm_occcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Opens Frm_arcode after the same three checks.
    ''' </summary>
    Private Sub ToolsBtnArcode_Click(sender As Object, e As EventArgs) Handles ToolsBtnArcode.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_arcode") = "Y" Then

            If Not (CheckForm("Frm_arcode")) Then
                Dim myfrm As New Frm_arcode
                myfrm.MdiParent = Me
                myfrm.Show()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shares Frm_arcard with BtnQ1_Click. Because of the CheckForm test, whichever button is
    ''' clicked first opens the window and the other does nothing while it stays open.
    ''' </summary>
    Private Sub ToolsBtnArcard_Click(sender As Object, e As EventArgs) Handles ToolsBtnArcard.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        If OpenPermission("Frm_arcard") = "Y" Then
            If Not (CheckForm("Frm_arcard")) Then
                Dim myfrm As New Frm_arcard
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens Frm_reservemoney after the status, permission and single-instance checks.
    ''' </summary>
    Private Sub ToolsBtnReservemoney_Click(sender As Object, e As EventArgs) Handles ToolsBtnReservemoney.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_reservemoney") = "Y" Then
            If Not (CheckForm("Frm_reservemoney")) Then
                Dim myfrm As New Frm_reservemoney
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_depositmoney after the same three checks.
    ''' </summary>
    Private Sub ToolsBtnDepositmoney_Click(sender As Object, e As EventArgs) Handles ToolsBtnDepositmoney.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_depositmoney") = "Y" Then
            If Not (CheckForm("Frm_depositmoney")) Then
                Dim myfrm As New Frm_depositmoney
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Frm_insuremoney after the same three checks, the same pattern used by every
    ''' permission-guarded handler in this class.
    ''' </summary>
    Private Sub ToolsBtnInsuremoney_Click(sender As Object, e As EventArgs) Handles ToolsBtnInsuremoney.Click
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If OpenPermission("Frm_insuremoney") = "Y" Then
            If Not (CheckForm("Frm_insuremoney")) Then
                Dim myfrm As New Frm_insuremoney
                myfrm.MdiParent = Me
                myfrm.Show()
            End If
        End If
    End Sub

End Class
