Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports System.Management
Imports System.Net.NetworkInformation
Public Class Frm_login
    Dim mOver As Boolean = False
    ''' <summary>
    ''' Attempt counter shared by every failure path in Chkpass. It starts at 1 and each failure
    ''' adds one, so the form closes on the third failure, when the count reaches 4 and passes the
    ''' "&gt; 3" test.
    ''' </summary>
    Dim mCount As Integer = 1
    ''' <summary>
    ''' Expected activation code, filled by GetActivatekey from the serial shown in LabelShowSN and
    ''' compared with TxtKey.Text in Chkpass.
    ''' </summary>
    Dim mActivatekey As String = ""
    ''' <summary>
    ''' The message fields start with Thai text and are replaced with English by SetLanguage when
    ''' myLanguage is not "TH".
    ''' </summary>
    Dim mNouserMSG As String = "กรุณาเลือกรหัสผู้ใช้งานโปรแกรม โปรดตรวจสอบ ! "
    Dim mErrorMSG As String = "ไม่สามารถจัดการข้อมูล โปรดตรวจสอบ ! "
    Dim mNopassMSG As String = "รหัสผ่านไม่ถูกต้อง โปรดตรวจสอบ ! "
    Dim mActivateMSG As String = "รหัส สำหรับ Activate โปรแกรมไม่ถูกต้อง โปรดตรวจสอบ ! "

    ''' <summary>
    ''' Enter and Down arrow move focus forward and Up moves it back by sending Tab or Shift+Tab
    ''' keystrokes. F9 closes the form without logging in, so myFormParameterStrA keeps the empty
    ''' value set in Load.
    ''' </summary>
    Private Sub Frm_login_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
            Return
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled after KeyDown has already turned Enter into a Tab, so
    ''' the character does not reach the focused control.
    ''' </summary>
    Private Sub Frm_login_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Prepares the login screen: picks the provider, shows the serial and machine identity,
    ''' computes the activation code and fills the user list from Personcode.
    ''' </summary>
    Private Sub Frm_login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The attempt count and the shared result string are reset each time the form loads, so an
        ' earlier session's outcome cannot leak into this one.
        mCount = 1
        myFormParameterStrA = ""

        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they were, and the same three-way choice is repeated in Chkpass and SetCompany.
        Select Case myDatabasetype

            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand

            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select

        Dim mSqlstr As String = ""
        LabelShowSN.Text = ""
        LabelShowID.Text = ""
        TxtKey.Text = ""
        ' Placeholder identity text. When the database load succeeds it is replaced with the CPU
        ' and MAC details further down.
        LabelShowID.Text = "[ " & mySID & " : " & LabelShowID.Text & " ]"
        LabelShowSN.Text = Trim(mySN)
        ' Must run after LabelShowSN is filled, because the key is computed from that label's
        ' text. It runs before SetLanguage, so its error box still uses the starting message text.
        GetActivatekey()

        ' Serial, machine ID and key box are shown only when activation is required ("Y"). Chkpass
        ' applies the same flag when it decides whether a key is needed.
        If myActivate = "Y" Then
            LabelSN.Visible = True
            LabelID.Visible = True
            LabelShowSN.Visible = True
            LabelShowID.Visible = True
            LabelKey.Visible = True
            TxtKey.Visible = True
        Else
            LabelSN.Visible = False
            LabelID.Visible = False
            LabelShowSN.Visible = False
            LabelShowID.Visible = False
            LabelKey.Visible = False
            TxtKey.Visible = False
        End If

        Try

            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            ' Only people flagged Prguser = 'Y' are offered, ordered by code. Each item has the
            ' form "code : name", which Chkpass later splits at the colon.
            mSqlstr = "Select * From Personcode Where Prguser='Y' Order By Personcode"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            If mySqldr.HasRows = True Then
                Do While mySqldr.Read
                    ComboUserName.Items.Add(mySqldr.Item("Personcode") & " : " & mySqldr.Item("Personname"))
                Loop
                ' Preselects the first user. When no rows come back the combo stays empty, and
                ' Chkpass rejects the attempt as "no user".
                ComboUserName.SelectedIndex = 0
            End If

            mySqldr.Close()
            myConn.Close()

            SetLanguage()
            ' The final ID label reads "[ SID : cpu - mac ]". The CPU part comes from GetCPU and
            ' the MAC part from ShowMacaddress applied to getMacAddress.
            Dim mcpu As String = GetCPU()
            LabelShowID.Text = ShowMacaddress(getMacAddress())
            LabelShowID.Text = "[ " & mySID & " : " & mcpu & " - " & LabelShowID.Text & " ]"

        Catch ex As Exception
            ' On any failure the connection is closed and SetLanguage still runs, so the warning
            ' text matches the chosen language.
            myConn.Close()
            SetLanguage()
            MessageBox.Show(mErrorMSG & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub SetLanguage()

        If myLanguage = "TH" Then
            ToolTip.SetToolTip(Btnlogin, "ตกลง")
        Else
            ToolTip.SetToolTip(Btnlogin, "OK")
            mNouserMSG = "Please select user code ! "
            mErrorMSG = "Error ! "
            mNopassMSG = "Password not correct ! "
            mActivateMSG = "Activate code not correct ! "
        End If


    End Sub

    ''' <summary>
    ''' Derives a five-digit activation code from fixed character positions of the serial.
    ''' Characters 6-7, 14-15, 9-10, 3, 5, 1-2, 11 and 13 are rearranged into a 12-character string.
    ''' Its three 4-digit groups are summed with 9 and multiplied by 1999. The first five digits of
    ''' that product are multiplied by 1607, and the first five digits of the result become the
    ''' code.
    ''' </summary>
    Private Sub GetActivatekey()

        Try
            Dim mKeystr As String = ""
            Dim mVCw As String = ""
            Dim mRy As String = ""
            Dim mYc As String = ""
            Dim mzY As String = ""
            Dim mRz As String = ""
            Dim mYx As String = ""
            Dim mSum As Integer = 0
            Dim mKZ As Decimal = 0
            Dim mYKey As Decimal = 0

            mVCw = Mid(LabelShowSN.Text, 6, 2)
            mRy = Mid(LabelShowSN.Text, 14, 2)
            mRz = Mid(LabelShowSN.Text, 9, 2)
            mzY = Mid(LabelShowSN.Text, 3, 1) & Mid(LabelShowSN.Text, 5, 1)
            mYc = Mid(LabelShowSN.Text, 1, 2)
            mYx = Mid(LabelShowSN.Text, 11, 1) & Mid(LabelShowSN.Text, 13, 1)
            mKeystr = Trim(mVCw & mRy & mRz & mzY & mYc & mYx)
            ' Example: for a rearranged string "123456789012" the sum is 1234+5678+9012+9 = 15933,
            ' and 15933*1999 = 31850067. Then 31850*1607 = 51182950, so the code is "51182". Any
            ' non-digit character or a short serial makes CInt throw, and the catch shows the
            ' error message.
            mSum = CInt(Mid(mKeystr, 1, 4)) + CInt(Mid(mKeystr, 5, 4)) + CInt(Mid(mKeystr, 9, 4)) + 9
            mKZ = mSum * 1999
            ' Mid is applied to the Decimal values, so they are converted to their digit strings
            ' before the first five characters are taken.
            mYKey = CDec(Mid(mKZ, 1, 5)) * 1607
            mActivatekey = Mid(mYKey, 1, 5)

        Catch ex As Exception
            MessageBox.Show(mErrorMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub Btnlogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnlogin.Click
        Chkpass()

    End Sub

    ''' <summary>
    ''' Validates the chosen user and password and, when activation is required, the key. On success
    ''' it loads company settings, sets myFormParameterStrA to "code - name" and closes the form.
    ''' Every failure path adds to mCount and closes the form once the limit is passed.
    ''' </summary>
    Private Sub Chkpass()
        Dim mSqlstr As String = ""
        Dim myLen As Integer = 0
        Dim I As Integer = 0

        ' An empty user or password fails before any database work, but it still counts as an
        ' attempt.
        If Trim(ComboUserName.Text).Length = 0 Then
            MessageBox.Show(mNouserMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mCount += 1
            If mCount > 3 Then
                Me.Close()
                Return
            End If
            Return
        End If

        If Trim(TxtPassword.Text).Length = 0 Then
            MessageBox.Show(mNopassMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mCount += 1
            If mCount > 3 Then
                Me.Close()
                Return
            End If
            Return
        End If

        Select Case myDatabasetype

            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand

            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select

        mSqlstr = ""

        Dim mUsercode As String = ""
        Dim mUsername As String = ""
        Dim mPassword As String = ""

        Try

            myLen = ComboUserName.Text.Length

            If myLen = 0 Then
                MessageBox.Show(mNouserMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Takes the text before the colon, dropping the space that precedes " : ". Example:
            ' "001 : Somchai" gives "001". If the text has several colons, the last one decides
            ' the code.
            For I = 1 To myLen

                If Mid(ComboUserName.Text, I, 1) = ":" Then
                    mUsercode = Trim(Mid(ComboUserName.Text, 1, I - 2))
                End If

            Next

            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            mSqlstr = "Select * From Personcode Where Personcode=@Personcode"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                ' The code is passed as a parameter rather than concatenated into the SQL text.
                .Parameters.AddWithValue("@Personcode", mUsercode)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Read runs before HasRows is tested. With no matching row the password stays empty,
            ' and the comparison below fails unless the typed password is also empty, which the
            ' earlier length check already rules out.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mUsercode = mySqldr.Item("Personcode")
                mUsername = mySqldr.Item("Personname")
                mPassword = mySqldr.Item("Passwords")
            End If

            myConn.Close()

            ' The "NS" user is checked against a fixed password in code and does not depend on the
            ' Personcode row. It then goes through the same activation rules as a normal user.
            If Trim(ComboUserName.Text) = "NS" Then
                If TxtPassword.Text = "<master-password>" Then
                    myUserCode = "NS"
                    myUserName = "Prisarix"
                    myFormParameterStrA = ""
                    If myActivate = "Y" Then
                        If Trim(TxtKey.Text).Length = 0 Then
                            mCount += 1
                            myFormParameterStrA = ""
                            MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            If mCount > 3 Then
                                Me.Close()
                                Return
                            End If
                            Return
                        ElseIf TxtKey.Text = mActivatekey Then

                            ' Only a matching key writes the activation file, and this happens
                            ' before SetCompany loads settings and the form closes.
                            ModifyFile(myXFile)

                            SetCompany()
                            myFormParameterStrA = myUserCode & " - " & myUserName
                            Me.Close()
                            Return
                        Else
                            mCount += 1
                            myFormParameterStrA = ""
                            MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            If mCount > 3 Then
                                Me.Close()
                                Return
                            End If
                            Return
                        End If
                    Else
                        myFormParameterStrA = myUserCode & " - " & myUserName
                        SetCompany()
                        Me.Close()
                        Return
                    End If
                End If
            End If

            ' The password comparison is case-sensitive and untrimmed. Whitespace typed into
            ' TxtPassword must match the stored value exactly.
            If mPassword = TxtPassword.Text Then
                myUserCode = mUsercode
                myUserName = mUsername
                myFormParameterStrA = ""
                If myActivate = "Y" Then
                    ' In this branch the empty-key and wrong-key cases do not return early and
                    ' simply fall through to the end. The effect is the same, since nothing
                    ' follows.
                    If Trim(TxtKey.Text).Length = 0 Then
                        mCount += 1
                        myFormParameterStrA = ""
                        MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If mCount > 3 Then
                            Me.Close()
                            Return
                        End If
                    ElseIf TxtKey.Text = mActivatekey Then
                        ModifyFile(myXFile)
                        SetCompany()
                        myFormParameterStrA = myUserCode & " - " & myUserName
                        Me.Close()
                        Return
                    Else
                        mCount += 1
                        myFormParameterStrA = ""
                        MessageBox.Show(mActivateMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        If mCount > 3 Then
                            Me.Close()
                            Return
                        End If
                    End If
                Else
                    SetCompany()
                    myFormParameterStrA = myUserCode & " - " & myUserName
                    Me.Close()
                End If

            Else
                ' A wrong password clears the result string so the caller sees no login. The third
                ' failure closes the form.
                mCount += 1
                MessageBox.Show(mNopassMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myFormParameterStrA = ""
                If mCount > 3 Then
                    Me.Close()
                    Return
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMSG, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the company settings into shared variables and applies the main form's colour style.
    ''' It then removes old Programlog rows and records this login in the log inside a transaction.
    ''' </summary>
    Private Sub SetCompany()

        ' Fresh connection and command objects are created because Chkpass closed and left the
        ' previous ones behind.
        Select Case myDatabasetype

            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand

            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand

        End Select

        Dim mSqlstr As String = ""
        Dim myMnthBF As Date
        Dim myMnthF As Date

        Try

            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            mSqlstr = "Select * From Company "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Only the first Company row is read. If the table is empty, the shared settings keep
            ' their previous values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                myCompanyName = mySqldr.Item("Companyname")
                myCompanySName = mySqldr.Item("Companyshortname")
                myCompanyBranchcode = mySqldr.Item("Companybranchcode")
                myCompanyAddr1 = mySqldr.Item("Companyaddr1")
                myCompanyAddr2 = mySqldr.Item("Companyaddr2")
                myCompanyTel = mySqldr.Item("Companytel")
                myCompanyFax = mySqldr.Item("Companyfax")
                myCompanyMail = mySqldr.Item("Companymail")
                myCompanyWeb = mySqldr.Item("Companyweb")
                myCompanyTax = mySqldr.Item("Companytax")
                mySetTax = mySqldr.Item("Settax")
                myTaxrate = mySqldr.Item("Taxrate")
                myRunDoc = mySqldr.Item("Runningdoc")
                myRunDigit = mySqldr.Item("Runningdigit")
                myClearText = mySqldr.Item("Cleartext")
                mySeekauto = mySqldr.Item("Seekauto")
                myLogclear = mySqldr.Item("Logclear")
                myFormcolor = mySqldr.Item("Formcolor")
                myWaterrate = mySqldr.Item("Waterrate")
                myElectricrate = mySqldr.Item("Electricrate")
                ' Formcolor "1", "2" and "3" choose the black, silver and blue styles. Any other
                ' value leaves the current style alone.
                If myFormcolor = "1" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
                End If
                If myFormcolor = "2" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
                End If
                If myFormcolor = "3" Then
                    Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
                End If

            End If

            mySqldr.Close()

            ' Logclear is a retention count in days. Example: 30 becomes -29, so rows dated from
            ' the fixed start date up to 29 days before today are deleted, and the last 28 days
            ' plus today remain. The shared value is left negative afterwards, so a later call in
            ' the same run skips the purge.
            If myLogclear > 0 Then
                myLogclear = 1 - myLogclear
                myMnthBF = #1/1/2019#
                myMnthF = DateAdd(DateInterval.Day, myLogclear, Now.Date)

                ' The date literal format depends on the provider. OLE DB uses SeekDate without
                ' quotes, and the other two providers use quoted CheckDate text.
                If myDatabasetype = 0 Then
                    mSqlstr = "Delete From Programlog Where Days Between " & SeekDate(myMnthBF) & " And " & SeekDate(myMnthF) & ""
                Else
                    mSqlstr = "Delete From Programlog Where Days Between '" & CheckDate(myMnthBF) & "' And '" & CheckDate(myMnthF) & "'"
                End If

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn
                    .ExecuteNonQuery()
                End With
            End If

            ' The connection is still open from the settings read. A new command is paired with a
            ' ReadCommitted transaction so the log helper can write the "A" entry for this user,
            ' and it is committed before the connection closes.
            Select Case myDatabasetype

                Case Is = 0

                    Dim t As OleDbTransaction
                    myCmd = New OleDbCommand
                    t = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogAccess(Me.Text, Me.Name, myUserCode, "A", myUserName, myConn, myCmd, t)
                    t.Commit()

                Case Is = 1

                    Dim t As SqlTransaction
                    myCmd = New SqlCommand
                    t = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogSQLServer(Me.Text, Me.Name, myUserCode, "A", myUserName, myConn, myCmd, t)
                    t.Commit()

                Case Is = 2

                    Dim t As MySqlTransaction
                    myCmd = New MySqlCommand
                    t = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogMySQL(Me.Text, Me.Name, myUserCode, "A", myUserName, myConn, myCmd, t)
                    t.Commit()

            End Select

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMSG & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Queries WMI Win32_Processor and keeps the values of the last processor returned. The result
    ''' is the last five characters of ProcessorID, then " - ", then the clock speed and core count
    ''' run together. Example: ID ending "ABCDE", speed 3400 and 4 cores give "ABCDE - 34004".
    ''' </summary>
    Friend Function GetCPU() As String
        Dim mProcessorid As String = ""
        Dim mMaxClockSpeed As String = ""
        Dim mNumberOfCores As String = ""
        Dim mReturnstr As String = ""

        Try

            Dim mCpuID As New System.Management.ManagementObjectSearcher("Select * From Win32_Processor")
            Dim mCpuInfo As System.Management.ManagementObjectCollection = mCpuID.Get
            Dim mCPUnow As System.Management.ManagementObject
            For Each mCPUnow In mCpuInfo
                mProcessorid = mCPUnow("ProcessorID")
                mMaxClockSpeed = mCPUnow("MaxClockSpeed")
                mNumberOfCores = mCPUnow("NumberOfCores")
            Next
            mCpuInfo.Dispose()
            mCpuInfo = Nothing
            mCpuID.Dispose()
            mCpuID = Nothing
            mCPUnow.Dispose()
            mCPUnow = Nothing


            ' If any of the three values is blank, the result is "NONE" instead of a partial
            ' string.
            If Trim(mProcessorid).Length > 0 And Trim(mMaxClockSpeed).Length > 0 And Trim(mNumberOfCores).Length > 0 Then
                Dim mLen As Integer = Trim(mProcessorid).Length
                mReturnstr = Mid(mProcessorid, mLen - 4, mLen) & " - " & Trim(mMaxClockSpeed) & Trim(mNumberOfCores)
            Else
                mReturnstr = "NONE"
            End If

            GetCPU = mReturnstr

        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message)
            mProcessorid = ""
            mMaxClockSpeed = ""
            mNumberOfCores = ""
            GetCPU = "NONE"
        End Try

    End Function

    ''' <summary>
    ''' Returns the MAC of the first interface, among the first ten, whose name is exactly
    ''' "Ethernet" or "Wi-Fi". The scan stops at the first interface with an empty address. A single
    ''' space is returned when nothing matches or when the index runs past the available interfaces
    ''' and throws.
    ''' </summary>
    Public Function getMacAddress()

        Try

            For i = 0 To 9
                Dim nics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
                Dim str As String = ""
                str = nics(i).GetPhysicalAddress().ToString()

                If Trim(str).Length = 0 Then
                    Exit For
                End If

                Dim mName As String
                mName = nics(i).Name.ToString()

                If Trim(mName) = "Ethernet" Then
                    getMacAddress = str
                    Exit Function
                ElseIf Trim(mName) = "Wi-Fi" Then
                    getMacAddress = str
                    Exit Function
                End If

            Next

            getMacAddress = " "

        Catch ex As Exception
            getMacAddress = " "
        End Try

    End Function

    ''' <summary>
    ''' Turns the MAC hex string into a short display code. Each byte is increased by 9 and written
    ''' in hex, and the result is reshaped as five characters, " - ", the next two, then
    ''' myVersionNo. A blank input, including the single space from getMacAddress, gives "NONE".
    ''' </summary>
    Public Function ShowMacaddress(ByVal mMac As String) As String

        Try
            Dim mMAC1 As String
            Dim mMAC2 As String
            Dim mMAC3 As String
            Dim mMAC4 As String
            Dim mMAC5 As String
            Dim mMAC6 As String
            Dim mMAC7 As String
            Dim mMACFF As String
            Dim mNumMAC1 As Integer = 0
            Dim mNumMAC2 As Integer = 0
            Dim mNumMAC3 As Integer = 0
            Dim mNumMAC As Integer = 0
            Dim mHex As String = ""
            Dim mResult As String = ""
            Dim I As Integer = 0

            If Trim(mMac).Length = 0 Then
                ShowMacaddress = "NONE"
                Exit Function
            End If

            mMAC1 = Mid(mMac, 1, 2)
            mMAC2 = Mid(mMac, 3, 2)
            mMAC3 = Mid(mMac, 5, 2)
            mMAC4 = Mid(mMac, 7, 2)
            mMAC5 = Mid(mMac, 9, 2)
            ' The sixth piece starts at position 12 rather than 11. For a 12-digit address it
            ' holds only the final hex digit.
            mMAC6 = Mid(mMac, 12, 2)

            mHex = ""
            mMACFF = "9"
            mNumMAC1 = 0
            mNumMAC2 = Convert.ToInt32(mMACFF, 16)
            mNumMAC3 = 0
            mMAC7 = ""
            mResult = ""

            For I = 0 To 5

                If I = 0 Then
                    mNumMAC1 = Convert.ToInt32(mMAC1, 16)
                End If

                If I = 1 Then
                    mNumMAC1 = Convert.ToInt32(mMAC2, 16)
                End If

                If I = 2 Then
                    mNumMAC1 = Convert.ToInt32(mMAC3, 16)
                End If

                If I = 3 Then
                    mNumMAC1 = Convert.ToInt32(mMAC4, 16)
                End If

                If I = 4 Then
                    mNumMAC1 = Convert.ToInt32(mMAC5, 16)
                End If

                If I = 5 Then
                    mNumMAC1 = Convert.ToInt32(mMAC6, 16)
                End If

                mNumMAC3 = mNumMAC1 + mNumMAC2
                ' Example: bytes 00, 1A, 2B, 3C, 4D and the piece "E" become 9, 23, 34, 45, 56 and
                ' 17, which join to "92334455617". This is displayed as "92334 - 45" followed by
                ' the version.
                mResult = Convert.ToString(mNumMAC3, 16)


                ' Sums of 0x100 or more, which come from bytes F7 and up, give three hex digits,
                ' and the leading "1" is dropped. Sums below 0x10 give a single digit, so the
                ' joined string can be shorter than 12 characters.
                If Trim(mResult).Length = 3 Then
                    mResult = Mid(mResult, 2, 2)
                End If

                mMAC7 = Trim(mMAC7) & mResult.ToUpper

            Next

            mMAC7 = Mid(mMAC7, 1, 5) & " - " & Mid(mMAC7, 6, 2)
            mMAC7 = mMAC7 & myVersionNo

            ShowMacaddress = mMAC7

        Catch ex As Exception
            ShowMacaddress = "NONE"
        End Try

    End Function

    ''' <summary>
    ''' Overwrites myFilepath &amp; xFile with a first line built from fixed text plus characters
    ''' 1-3, 5-7, 9-11 and 13-15 of the serial. Every character of that line is shifted up by 13
    ''' code points. Twenty repetitions of a fixed block of lines follow. Any error, such as a
    ''' missing folder, is swallowed silently.
    ''' </summary>
    Friend Sub ModifyFile(ByVal xFile As String)
        Try

            Dim mStrTmp As String = ""
            Dim mStrTmpA As String = ""
            Dim mPath As String
            Dim mChr As String
            Dim mChrNum As Integer

            Dim mSNo As String = ""
            Dim mStr As String = ""
            Dim mstrline As String
            Dim I As Integer

            mStrTmp = ""
            mPath = myFilepath & xFile
            mSNo = Mid(LabelShowSN.Text, 1, 3) & Mid(LabelShowSN.Text, 5, 3) & Mid(LabelShowSN.Text, 9, 3) & Mid(LabelShowSN.Text, 13, 3)
            mstrline = "ProgrambyPrisarix1999since99" & mSNo & "-okactivate22062520160907"
            For I = 1 To mstrline.Length
                mChr = Mid(mstrline, I, 1)
                mChrNum = AscW(mChr) + 13
                mStrTmp = mStrTmp & Chr(mChrNum)
            Next

            ' CreateText replaces an existing file rather than appending. The Using block disposes
            ' the writer even if writing fails.
            Using sw As StreamWriter = File.CreateText(mPath)
                sw.WriteLine(mStrTmp)

                For i = 0 To 19
                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "???=?>=B?=XZ>JK")
                    sw.WriteLine("E?=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>r")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser411")

                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "???=?>=B?=XZ>JK")
                    sw.WriteLine("E?=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>r")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")

                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">LFC€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "???=?>=B?=XZ>JK")
                    sw.WriteLine("|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>35so99JO454589pE?หlfkyerqfkglfl>zlfkyerqfkglfl>zn" & ChrW(129) & "9g")
                    sw.WriteLine("rxweE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "5934954olkgxe,:|np" & ChrW(129) & "6985695869g6fglfkglfkg568598")

                    sw.WriteLine("E?=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">F8359349v{p:xq>=E?=B>=>:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>r")
                    sw.WriteLine("rxweE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "5934954olkgxe,:|np" & ChrW(129) & "6985695869g6fglfkglfkg568598")

                    sw.WriteLine("p54?nzo" & ChrW(134) & "[n{X|กyerqo99JO454589pE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "9g6.fglfkgB?=ผAs>1")
                    sw.WriteLine("??=?nzo86435ks" & ChrW(129) & ">ฉฉF€v{p:{|np=?>=E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>=B?=ss>s")

                    sw.WriteLine("]" & ChrW(127) & "|t" & ChrW(127) & "nzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FEW€v{pr==>B>E?B?=?==A:{|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EQ=D")
                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    sw.WriteLine("|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>35so99JO454589pE?หlfkyerqfkglfl>zlfkyerqfkglfl>zn" & ChrW(129) & "9g")

                    sw.WriteLine("Xix=Bnzo" & ChrW(134) & "[n{|€|s" & ChrW(129) & ">FFF€v{p:{|nddrrFfererers>=>np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>?=?>=B?=EX>=")
                    sw.WriteLine("rxweE?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "5934954olkgf88945ks" & ChrW(129) & ">ฉฉF€v{p:{|sglfkglfkg568598")

                    sw.WriteLine("p54E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "59345835ks" & ChrW(129) & ">ฉฉF€v{p:fglfkg5685986sdddddser456")
                    sw.WriteLine("??=?nzo86435ks" & ChrW(129) & ">ฉฉF€v{p:{|np=?>=E?หB>=xe,:|np" & ChrW(129) & "v" & ChrW(131) & "n" & ChrW(129) & "r=>ฤ)?>=B?=ss>s")
                Next

                sw.Close()
            End Using

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the key box triggers a full login attempt, so tabbing away counts against the
    ''' attempt limit just as clicking the button does.
    ''' </summary>
    Private Sub TxtKey_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtKey.Leave
        Chkpass()
    End Sub

    ''' <summary>
    ''' Double-clicking the picture opens Frm_readcpuid as a modal dialog owned by the login form.
    ''' </summary>
    Private Sub PictureBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox.DoubleClick
        Dim Frm_readcpuid As New Frm_readcpuid

        Frm_readcpuid.ShowDialog(Me)

    End Sub

End Class
