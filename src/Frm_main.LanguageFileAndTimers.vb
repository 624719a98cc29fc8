' Gives the main form its localized captions, its keyboard shortcuts and its start-up database
' check. ReadLanguageFile copies captions for the current language from a per-form text file onto
' buttons, ribbon tabs, tool buttons and menus, and stores two message strings. TimerLogin_Tick
' reads a database option file and builds a connection string for Access, SQL Server or MySQL. It
' test-opens the connection, shows the result in the status bar, and then runs the login dialog.
' State passes through form- or module-level variables such as myLanguage, myDatabasetype,
' myStrConn, myConn and myFormParameterStrA. The failure message shown by TimerLogin_Tick is
' whatever ReadLanguageFile last stored in mConnectMsg.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the file Language\&lt;form name&gt;.ns from the startup folder. Each line is
    ''' comma-separated: field 0 is a category (BTN, RTI, TBN, MSG, MNU), field 1 a control name or
    ''' message key, and fields 3, 4 and 5 hold the TH, EN and OT text. Field 2 is never read.
    ''' Captions whose names don't match any listed control are ignored.
    ''' </summary>
    Private Sub ReadLanguageFile()
        Dim AryStr() As String
        Dim codeStr, msgStr As String
        Dim myFileName As String

        Dim myReader As StreamReader
        myFileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        ' With no language file, the sub returns and every caption keeps its designer text.
        If Not (System.IO.File.Exists(myFileName)) Then Exit Sub

        myReader = File.OpenText(myFileName)
        Try

            Dim myString As String
            myString = myReader.ReadLine

            While Not myString Is Nothing

                ' Splitting on every comma means caption text cannot itself contain a comma. A
                ' line with too few fields for the selected language column throws, which ends the
                ' read after Finally closes the file.
                AryStr = Split(myString, ",")

                codeStr = Trim(AryStr(0))
                ' If myLanguage is none of TH, EN or OT, msgStr stays empty, so matching controls
                ' get blank text.
                msgStr = ""

                If myLanguage = "TH" Then msgStr = Trim(AryStr(3))
                If myLanguage = "EN" Then msgStr = Trim(AryStr(4))
                If myLanguage = "OT" Then msgStr = Trim(AryStr(5))

                If codeStr = "BTN" Then
                    If Trim(AryStr(1)) = "BtnQ1" Then BtnQ1.Text = msgStr
                    If Trim(AryStr(1)) = "BtnQ2" Then BtnQ2.Text = msgStr
                    If Trim(AryStr(1)) = "BtnQ3" Then BtnQ3.Text = msgStr
                    If Trim(AryStr(1)) = "BtnQ4" Then BtnQ4.Text = msgStr
                    If Trim(AryStr(1)) = "BtnQ5" Then BtnQ5.Text = msgStr
                End If

                If codeStr = "RTI" Then

                    ' The ribbon items are cast to ButtonItem before their Text is set.
                    If Trim(AryStr(1)) = "RibbonTabItem1" Then CType(RibbonTabItem1, DevComponents.DotNetBar.ButtonItem).Text = msgStr
                    If Trim(AryStr(1)) = "RibbonTabItem2" Then CType(RibbonTabItem2, DevComponents.DotNetBar.ButtonItem).Text = msgStr
                    If Trim(AryStr(1)) = "RibbonTabItem3" Then CType(RibbonTabItem3, DevComponents.DotNetBar.ButtonItem).Text = msgStr
                    If Trim(AryStr(1)) = "RibbonTabItem4" Then CType(RibbonTabItem4, DevComponents.DotNetBar.ButtonItem).Text = msgStr
                    If Trim(AryStr(1)) = "RibbonTabItem5" Then CType(RibbonTabItem5, DevComponents.DotNetBar.ButtonItem).Text = msgStr
                    If Trim(AryStr(1)) = "RibbonTabItem6" Then CType(RibbonTabItem6, DevComponents.DotNetBar.ButtonItem).Text = msgStr

                End If

                If codeStr = "TBN" Then
                    If Trim(AryStr(1)) = "ToolsBtnRoomcode" Then ToolsBtnRoomcode.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnSalecode" Then ToolsBtnSalecode.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnBasicArcode" Then ToolsBtnBasicArcode.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnArcode" Then ToolsBtnArcode.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnApcode" Then ToolsBtnApcode.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnArcard" Then ToolsBtnArcard.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnReservemoney" Then ToolsBtnReservemoney.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnDepositmoney" Then ToolsBtnDepositmoney.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnInsuremoney" Then ToolsBtnInsuremoney.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnTransferroom" Then ToolsBtnTransferroom.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnReprent" Then ToolsBtnReprent.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnElectricmeter" Then ToolsBtnElectricmeter.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnWatermeter" Then ToolsBtnWatermeter.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnOtherpay" Then ToolsBtnOtherpay.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnCardcalc" Then ToolsBtnCardcalc.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnCalccardedit" Then ToolsBtnCalccardedit.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnRepprocess" Then ToolsBtnRepprocess.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnBilling" Then ToolsBtnBilling.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnBillingother" Then ToolsBtnBillingother.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnPay" Then ToolsBtnPay.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnAccdata" Then ToolsBtnAccdata.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnRepmoney" Then ToolsBtnRepmoney.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnMaintainroom" Then ToolsBtnMaintainroom.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnArcomplain" Then ToolsBtnArcomplain.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnRepmaintainroom" Then ToolsBtnRepmaintainroom.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnReparcomplain" Then ToolsBtnReparcomplain.Text = msgStr

                    If Trim(AryStr(1)) = "ToolsBtnCompany" Then ToolsBtnCompany.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnDocno" Then ToolsBtnDocno.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnPersoncode" Then ToolsBtnPersoncode.Text = msgStr
                    If Trim(AryStr(1)) = "ToolsBtnPermit" Then ToolsBtnPermit.Text = msgStr

                End If

                If codeStr = "MSG" Then
                    ' Unlike the other categories, the key here is compared untrimmed, so NDB and
                    ' ERR must have no surrounding spaces. ShowLangMSG receives the whole field
                    ' array. mConnectMsg is later shown when the database test in TimerLogin_Tick
                    ' fails.
                    If AryStr(1) = "NDB" Then mConnectMsg = ShowLangMSG(AryStr(1), AryStr)
                    If AryStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(AryStr(1), AryStr)
                End If

                If codeStr = "MNU" Then
                    If Trim(AryStr(1)) = "mnuRoomtypecode" Then mnuRoomtypecode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuFloorcode" Then mnuFloorcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuBuildcode" Then mnuBuildcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRoomcode" Then mnuRoomcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuCondition" Then mnuCondition.Text = msgStr
                    If Trim(AryStr(1)) = "mnuGroupdoc" Then mnuGroupdoc.Text = msgStr

                    If Trim(AryStr(1)) = "mnuBookcode" Then mnuBookcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuAcccode" Then mnuAcccode.Text = msgStr

                    If Trim(AryStr(1)) = "mnuArgroupcode" Then mnuArgroupcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuNationcode" Then mnuNationcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuOcccode" Then mnuOcccode.Text = msgStr

                    If Trim(AryStr(1)) = "mnuApgroupcode" Then mnuApgroupcode.Text = msgStr
                    If Trim(AryStr(1)) = "mnuApcode" Then mnuApcode.Text = msgStr

                    If Trim(AryStr(1)) = "mnuReparcard" Then mnuReparcard.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepreceivepayment" Then mnuRepreceivepayment.Text = msgStr
                    If Trim(AryStr(1)) = "mnuReparcardremain" Then mnuReparcardremain.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepmeter" Then mnuRepmeter.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepotherpay" Then mnuRepotherpay.Text = msgStr

                    If Trim(AryStr(1)) = "mnuRepbilling" Then mnuRepbilling.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepbillingdetail" Then mnuRepbillingdetail.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepbillingother" Then mnuRepbillingother.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepbillingotherdetail" Then mnuRepbillingotherdetail.Text = msgStr

                    If Trim(AryStr(1)) = "mnuReppay" Then mnuReppay.Text = msgStr
                    If Trim(AryStr(1)) = "mnuRepaccdata" Then mnuRepaccdata.Text = msgStr

                End If

                ' The loop ends at the first blank or whitespace-only line, and later lines are
                ' ignored. At end of file ReadLine returns Nothing, and VB's Trim turns that into
                ' an empty string, so the same test also ends the loop.
                myString = myReader.ReadLine
                If Trim(myString).Length = 0 Then Exit While
            End While

        Finally
            ' The reader is closed even when a short line throws part-way through the file.
            myReader.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Ctrl+L opens the language dialog, except when myVersion is SS. Ctrl+Alt+N asks for
    ''' confirmation and calls ActivateNow with myXFile. Ctrl+Alt+R opens Frm_readcpuid, and
    ''' Ctrl+Alt+U opens Frm_unregister only when myUserCode is NS. Alt is not excluded from the
    ''' first test, so Ctrl+Alt+L also opens the language dialog.
    ''' </summary>
    Private Sub Frm_main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Control = True And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                ' The form name reaches Frm_language through the shared myFormParameterStrA.
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                Frm.Location = New Point(myScreenX, myScreenY)
                Frm.ShowDialog()
            End If
        End If

        If e.Control = True And e.Alt And e.KeyCode = Keys.N Then
            If MessageBox.Show("Activate Software Now ! ", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Call ActivateNow(myXFile)
            End If
        End If

        If e.Control = True And e.Alt And e.KeyCode = Keys.R Then
            Dim frm As New Frm_readcpuid
            frm.ShowDialog(Me)
        End If

        If e.Control = True And e.Alt And e.KeyCode = Keys.U Then
            If myUserCode = "NS" Then
                Dim frm As New Frm_unregister()
                frm.ShowDialog(Me)
            End If
        End If

    End Sub

    Private Sub TimerLogin_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerLogin.Tick
        ' The timer disables itself first, so the connection check and login run once per
        ' enabling.
        TimerLogin.Enabled = False

        Dim myFileName As String
        Dim myReader As StreamReader
        ' DatabaseOption.txt is read by line position: 0 database type, 1 Access file, 2 server, 3
        ' catalog, 4 user, 5 password, 6 connect flag, 7 security mode. Lines past 7 are ignored.
        ' If the file is missing, the sub exits with no connection and no login.
        myFileName = Application.StartupPath & "\DatabaseOption.txt"

        If Not (System.IO.File.Exists(myFileName)) Then Exit Sub

        Dim myDatabaseFile, myDataSource, myInitialCatalog, myUserID, myPassword As String
        Dim myIntegratedSecurity, myNoConn As String

        Dim n, i As Integer

        myDatabaseFile = ""
        myDataSource = ""
        myInitialCatalog = ""
        myUserID = ""
        myPassword = ""
        myIntegratedSecurity = "S"
        myNoConn = ""

        Cursor.Current = Cursors.WaitCursor
        myReader = File.OpenText(myFileName)
        Try
            n = 0
            Dim myString As String
            myString = myReader.ReadLine

            While Not myString Is Nothing

                If n = 0 Then
                    ' Any value other than 0, 1 or 2 leaves myDatabasetype at its previous value.
                    If myString = "0" Then myDatabasetype = 0
                    If myString = "1" Then myDatabasetype = 1
                    If myString = "2" Then myDatabasetype = 2
                End If

                If n = 1 Then myDatabaseFile = myString
                If n = 2 Then myDataSource = myString

                If n = 3 Then myInitialCatalog = myString
                If n = 4 Then myUserID = myString
                If n = 5 Then myPassword = myString
                If n = 6 Then
                    ' myNoConn is a String, so the numbers become "0" or "1". Any value other than
                    ' 0 enables the connection. A file shorter than seven lines leaves myNoConn
                    ' empty, which is not "0", so the connection is still attempted.
                    If myString = "0" Then
                        myNoConn = 0
                    Else
                        myNoConn = 1
                    End If

                End If
                If n = 7 Then myIntegratedSecurity = myString

                myString = myReader.ReadLine
                n = n + 1
            End While
        Finally
            myReader.Close()
        End Try

        ' A connect flag of 0 skips the test and the login, leaving the status bar untouched.
        If myNoConn = "0" Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If myDatabasetype = 0 Then
            myStrConn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & myDatabaseFile
        End If

        If myDatabasetype = 1 Then
            If myIntegratedSecurity = "S" Then
                Dim myNetaddress As Integer = 0
                For i = 0 To 9
                    ' The source counts as a network address if its first character is a digit, or
                    ' its fifth character is a colon. For example, a source starting with 1 gets
                    ' ",1433;Network Library=DBMSSOCN" (TCP on port 1433). A source starting with
                    ' a letter uses the plain form with Persist Security Info.
                    If Mid(myDataSource, 1, 1) = CStr(i) Then
                        myNetaddress = 1
                    End If
                Next i
                If Mid(myDataSource, 5, 1) = ":" Then myNetaddress = 1
                If myNetaddress = 0 Then
                    myStrConn = "Data Source=" & myDataSource & ";Initial Catalog=" & myInitialCatalog & ";"
                    myStrConn = myStrConn & "Persist Security Info=True;User ID=" & myUserID & ";Password=" & myPassword
                Else
                    myStrConn = "Data Source=" & myDataSource & ",1433;Network Library=DBMSSOCN;"
                    myStrConn = myStrConn & "Initial Catalog=" & myInitialCatalog & ";User ID=" & myUserID & ";Password=" & myPassword & ";"
                End If
            Else
                ' Any security value other than S gives Windows authentication, and the stored
                ' user and password are not used.
                myStrConn = "Data Source=" & myDataSource & ";"
                myStrConn = myStrConn & "Initial Catalog=" & myInitialCatalog & ";"
                myStrConn = myStrConn & "integrated Security=SSPI;"
                myStrConn = myStrConn & "Persist Security info=False;"
                myStrConn = myStrConn & "Trusted_Connection=Yes;"
            End If
        End If

        If myDatabasetype = 2 Then
            ' MySQL always uses the fixed port 3306.
            myStrConn = "Server=" & myDataSource & ";Port=3306;Database=" & myInitialCatalog & ";"
            myStrConn = myStrConn & "Uid=" & myUserID & ";Pwd=" & myPassword & ";"

        End If

        Try

            ' There is no case outside 0–2, so for another type myConn and myStrConn keep their
            ' earlier values. If myConn is still Nothing, the exception goes to the Catch below.
            Select Case myDatabasetype
                Case Is = 0
                    myConn = New OleDbConnection
                Case Is = 1
                    myConn = New SqlConnection
                Case Is = 2
                    myConn = New MySqlConnection
            End Select

            With myConn
                ' The connection is opened only to prove it works and is closed right away. Later
                ' code reopens it from myStrConn or myConn.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myConn.Close()

            DataStatus.ForeColor = Color.Green

            If myDatabasetype = 0 Then
                DataStatus.Text = "C-Database Status : Access Database [ " & myDatabaseFile & " ]"
            End If

            If myDatabasetype = 1 Then
                DataStatus.Text = "C-Database Status : SQL Server [ Server Name : " & myDataSource & " ]  [ Database Name : " & myInitialCatalog & " ]"
            End If

            If myDatabasetype = 2 Then
                DataStatus.Text = "C-Database Status : MySQL [ Server Name : " & myDataSource & " ]  [ Database Name : " & myInitialCatalog & " ]"
            End If

            Cursor.Current = Cursors.Default

            ' The login dialog opens only when CheckForm reports no Frm_login. Afterwards, an
            ' empty myFormParameterStrA closes the main form, and any other value is shown as the
            ' user name.
            If CheckForm("Frm_login") = False Then
                Dim Frm As New Frm_login
                Frm.Location = New Point(myScreenX, myScreenY)
                Frm.ShowDialog(Me)

                If myFormParameterStrA.Length = 0 Then
                    Me.Close()
                Else
                    UserStatus.Text = "[ User Name : " & myFormParameterStrA & " ]"
                End If
            End If

        Catch ex As Exception
            ' Any failure while creating, opening or logging in lands here. The status turns red,
            ' the user label clears, and the message loaded from the language file is shown.
            DataStatus.ForeColor = Color.Red
            DataStatus.Text = "N-Database Status : No Connection"
            UserStatus.Text = ""
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub TimerClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerClose.Tick
        ' The timer disables itself before closing, so the close runs once.
        TimerClose.Enabled = False
        Me.Close()
    End Sub

    Private Sub TimerShowLang_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShowLang.Tick
        ' The timer is not disabled here, so ShowLang runs on every tick while TimerShowLang stays
        ' enabled.
        Call ShowLang()
    End Sub

    Private Sub ButtonItemConn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItemConn.Click

        ' Frm_datalogin opens as an MDI child of this form, but only when CheckForm returns False
        ' for that name.
        If CheckForm("Frm_datalogin") = False Then
            Dim Frm As New Frm_datalogin
            Frm.MdiParent = Me
            Frm.Show()
        End If

    End Sub

End Class
