Imports System.IO
Imports System.Globalization
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Net.NetworkInformation
Imports System.Security.Cryptography

''' <summary>
''' The program's shared state and the helpers that every form calls. The language helpers are in
''' Module_language.vb (the other part of this module).
''' </summary>
Partial Public Module myModule

#Region "Variable"
    '----- Database: one object of the provider that myDatabasetype chooses, used late-bound -----
    Public myConn As Object
    Public myCmd As Object
    Public mySqldr As Object
    Public myAdapter As Object
    Public myTr As Object
    Public myDbType As Object
    Public myStrConn As String = ""
    ''' <summary>0 = Access (OleDb), 1 = SQL Server, 2 = MySQL (line 1 of DatabaseOption.txt).</summary>
    Public myDatabasetype As Integer
    ''' <summary>"SQL" when SQL Server is reached with Windows authentication (Frm_backup).</summary>
    Public mySQLServerVersion As String = ""

    '----- Values handed between forms -----
    Public myFormParameterStrA As String = ""
    Public myFormParameterStrB As String = ""
    Public myFormParameterStrC As String = ""
    Public myFormParameterStrD As String = ""
    Public myFormParameterStrE As String = ""
    Public myFormParameterStrF As String = ""

    '----- User, program, screen -----
    Public myUserCode As String = ""
    Public myUserName As String = ""
    ''' <summary>"SS" is the single version (no language change).</summary>
    Public myVersion As String = ""
    Public myVersionNo As String = ""
    ''' <summary>TH, EN or OT: picks field 3, 4 or 5 of the Language\*.ns lines.</summary>
    Public myLanguage As String = "TH"
    Public myReportPath As String = ""
    Public myScreenX As Integer
    Public myScreenY As Integer

    '----- Licence -----
    ''' <summary>Folder of the licence file, ending with "\".</summary>
    Public myFilepath As String = ""
    ''' <summary>Name of the licence file in myFilepath.</summary>
    Public myXFile As String = ""
    ''' <summary>"Y": this machine is not activated and the login asks for the activation key.</summary>
    Public myActivate As String = "Y"
    ''' <summary>Machine serial shown on Frm_login (ddd-ddd-ddd-ddd).</summary>
    Public mySN As String = ""
    ''' <summary>Machine id shown beside the CPU and MAC address on Frm_login.</summary>
    Public mySID As String = ""

    '----- Company and defaults (Frm_main_Load sets the defaults, Frm_login reads Company) -----
    Public myCompanyName As String = ""
    Public myCompanySName As String = ""
    Public myCompanyBranchcode As String = ""
    Public myCompanyAddr1 As String = ""
    Public myCompanyAddr2 As String = ""
    Public myCompanyTel As String = ""
    Public myCompanyFax As String = ""
    Public myCompanyMail As String = ""
    Public myCompanyWeb As String = ""
    Public myCompanyTax As String = ""
    Public myTaxrate As Decimal
    Public mySetTax As String = ""
    Public myRunDoc As String = ""
    Public myRunDigit As String = ""
    Public myClearText As String = ""
    Public myFormcolor As String = ""
    Public mySeekauto As String = ""
    Public myLogclear As Integer
    Public myMaincurrency As String = ""
    Public mySubcurrency As String = ""
    Public myPricetype As String = ""
    Public myPrintbilltype As String = ""
    Public myWaterrate As Decimal
    Public myElectricrate As Decimal
    ''' <summary>Digits of the meters, 4 to 7 (ProgramOption.txt).</summary>
    Public myMaxWatermeter As Integer
    Public myMaxElectricmeter As Integer
    ''' <summary>Milliseconds the screens wait for the smart card reader program (Timer.Interval, must be above 0).</summary>
    Public mySmartcardTime As Integer = 3000
    Public myDayprocess As Date
#End Region

#Region "Forms and modes"
    ''' <summary>
    ''' True when a form of this name is already open; that form is brought to the front, so the
    ''' menu handlers do not open a second one.
    ''' </summary>
    Public Function CheckForm(ByVal mFormname As String) As Boolean
        Dim mForms As New List(Of Form)
        For Each mOpen As Form In Application.OpenForms
            mForms.Add(mOpen)
        Next
        For Each mForm As Form In mForms
            If String.Equals(mForm.Name, mFormname, StringComparison.OrdinalIgnoreCase) Then
                If mForm.WindowState = FormWindowState.Minimized Then mForm.WindowState = FormWindowState.Normal
                mForm.BringToFront()
                mForm.Activate()
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' "Y" when the logged-in user may open the form, "N" when his Permission row says Canopen "N".
    ''' As in the forms' own CleckPermission: no row (or a failed read) leaves the right at "Y".
    ''' </summary>
    Public Function OpenPermission(ByVal mFormname As String) As String
        Dim mConn As IDbConnection = Nothing
        Dim mResult As String = "Y"
        Try
            Select Case myDatabasetype
                Case 0
                    mConn = New OleDbConnection(myStrConn)
                Case 1
                    mConn = New SqlConnection(myStrConn)
                Case 2
                    mConn = New MySqlConnection(myStrConn)
                Case Else
                    Return mResult
            End Select
            mConn.Open()
            Using mCmd As IDbCommand = mConn.CreateCommand()
                mCmd.CommandText = "Select Canopen From Permission Where Usercode=" & ParamName(1) & " And Formname=" & ParamName(2)
                AddParameter(mCmd, 1, myUserCode)
                AddParameter(mCmd, 2, mFormname)
                Using mReader As IDataReader = mCmd.ExecuteReader()
                    If mReader.Read() Then
                        If Not IsDBNull(mReader(0)) AndAlso mReader(0).ToString.Trim.ToUpper = "N" Then mResult = "N"
                    End If
                End Using
            End Using
        Catch
            mResult = "Y"
        Finally
            If mConn IsNot Nothing Then mConn.Close()
        End Try
        Return mResult
    End Function

    Private Const mModeOpen As String = " - [ "
    Private Const mModeClose As String = " ]"

    ''' <summary>The form's text with its mode: SetMode("Rooms", "Add") gives "Rooms - [ Add ]".</summary>
    Public Function SetMode(ByVal mText As String, ByVal mMode As String) As String
        Return ShowFormText(mText) & mModeOpen & mMode & mModeClose
    End Function

    ''' <summary>First letter of the mode in the title ("A" for Add, "E" for Edit), "" without a mode.</summary>
    Public Function ChkMode(ByVal mText As String) As String
        Dim mPos As Integer = ModePosition(mText)
        If mPos < 0 Then Return ""
        Dim mMode As String = mText.Substring(mPos + mModeOpen.Length, mText.Length - mPos - mModeOpen.Length - mModeClose.Length).Trim
        If mMode.Length = 0 Then Return ""
        Return mMode.Substring(0, 1).ToUpper
    End Function

    ''' <summary>Add mode becomes Edit mode, any other becomes Add mode (F12 on the screens).</summary>
    Public Function SwitchMode(ByVal mText As String) As String
        If ChkMode(mText) = "A" Then
            Return SetMode(mText, "Edit")
        End If
        Return SetMode(mText, "Add")
    End Function

    ''' <summary>The form's text without the mode that SetMode added.</summary>
    Public Function ShowFormText(ByVal mText As String) As String
        If mText Is Nothing Then Return ""
        Dim mPos As Integer = ModePosition(mText)
        If mPos < 0 Then Return mText
        Return mText.Substring(0, mPos)
    End Function

    Private Function ModePosition(ByVal mText As String) As Integer
        If mText Is Nothing OrElse Not mText.EndsWith(mModeClose) Then Return -1
        Return mText.LastIndexOf(mModeOpen, StringComparison.Ordinal)
    End Function
#End Region

#Region "Dates, times and numbers"
    ''' <summary>The date as text for SQL of every type, without quotes: yyyy-MM-dd.</summary>
    Public Function CheckDate(ByVal mDate As Date) As String
        Return mDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The date as a literal of the current database type: #yyyy-MM-dd# for Access, 'yyyy-MM-dd' otherwise.</summary>
    Public Function SeekDate(ByVal mDate As Date) As String
        If myDatabasetype = 0 Then Return "#" & CheckDate(mDate) & "#"
        Return "'" & CheckDate(mDate) & "'"
    End Function

    ''' <summary>The time of day now as HH:mm:ss.</summary>
    Public Function Timenow() As String
        Return Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A running number padded with zeros to myRunDigit digits: 42 with "5" gives "00042".</summary>
    Public Function RunDigit(ByVal mNumber As Object) As String
        Dim mDigits As Integer = CInt(Val(myRunDigit))
        Dim mText As String = CLng(mNumber).ToString(CultureInfo.InvariantCulture)
        If mDigits > mText.Length Then mText = mText.PadLeft(mDigits, "0"c)
        Return mText
    End Function

    Private ReadOnly mThaiDigit() As String = {"", "หนึ่ง", "สอง", "สาม", "สี่", "ห้า", "หก", "เจ็ด", "แปด", "เก้า"}
    Private ReadOnly mThaiPlace() As String = {"", "สิบ", "ร้อย", "พัน", "หมื่น", "แสน"}

    ''' <summary>The amount in Thai words: 1250.50 gives หนึ่งพันสองร้อยห้าสิบบาทห้าสิบสตางค์, 21 gives ยี่สิบเอ็ดบาทถ้วน.</summary>
    Public Function ThaiBaht(ByVal mAmount As Decimal) As String
        Dim mText As String = ""
        If mAmount < 0 Then
            mText = "ลบ"
            mAmount = -mAmount
        End If
        mAmount = Math.Round(mAmount, 2, MidpointRounding.AwayFromZero)
        Dim mBaht As Decimal = Decimal.Truncate(mAmount)
        Dim mSatang As Integer = CInt((mAmount - mBaht) * 100)

        If mBaht = 0 AndAlso mSatang = 0 Then Return mText & "ศูนย์บาทถ้วน"
        If mBaht > 0 Then mText &= ThaiNumber(mBaht.ToString(CultureInfo.InvariantCulture)) & "บาท"
        If mSatang = 0 Then
            mText &= "ถ้วน"
        Else
            mText &= ThaiNumber(mSatang.ToString(CultureInfo.InvariantCulture)) & "สตางค์"
        End If
        Return mText
    End Function

    ''' <summary>Thai words of a whole number given as digits; every six digits end with ล้าน.</summary>
    Private Function ThaiNumber(ByVal mDigits As String) As String
        If mDigits.Length > 6 Then
            Dim mHigh As String = mDigits.Substring(0, mDigits.Length - 6)
            Return ThaiNumber(mHigh) & "ล้าน" & ThaiGroup(mDigits.Substring(mDigits.Length - 6))
        End If
        Return ThaiGroup(mDigits)
    End Function

    Private Function ThaiGroup(ByVal mDigits As String) As String
        Dim mText As String = ""
        Dim mLen As Integer = mDigits.Length
        Dim mHigher As Boolean = False
        For i As Integer = 0 To mLen - 1
            Dim mDigit As Integer = AscW(mDigits(i)) - 48
            Dim mPlace As Integer = mLen - 1 - i
            If mDigit <> 0 Then
                If mPlace = 0 AndAlso mDigit = 1 AndAlso mHigher Then
                    mText &= "เอ็ด"
                ElseIf mPlace = 1 AndAlso mDigit = 1 Then
                    mText &= "สิบ"
                ElseIf mPlace = 1 AndAlso mDigit = 2 Then
                    mText &= "ยี่สิบ"
                Else
                    mText &= mThaiDigit(mDigit) & mThaiPlace(mPlace)
                End If
                mHigher = True
            End If
        Next
        Return mText
    End Function

    Private ReadOnly mEngOne() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten",
        "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Private ReadOnly mEngTen() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
    Private ReadOnly mEngScale() As String = {"", " Thousand", " Million", " Billion", " Trillion", " Quadrillion"}

    ''' <summary>
    ''' The amount in English words with the currency names: (1250.50, "BAHT", "SATANG") gives
    ''' "One Thousand Two Hundred Fifty BAHT And Fifty SATANG"; a whole amount ends with "Only".
    ''' </summary>
    Public Function EngBaht(ByVal mAmount As Decimal, ByVal mMain As String, ByVal mSub As String) As String
        Dim mText As String = ""
        If mAmount < 0 Then
            mText = "Minus "
            mAmount = -mAmount
        End If
        mAmount = Math.Round(mAmount, 2, MidpointRounding.AwayFromZero)
        Dim mWhole As Decimal = Decimal.Truncate(mAmount)
        Dim mCents As Integer = CInt((mAmount - mWhole) * 100)

        If mWhole = 0 AndAlso mCents > 0 Then Return mText & EngNumber(mCents) & " " & mSub
        mText &= EngNumber(mWhole) & " " & mMain
        If mCents = 0 Then Return mText & " Only"
        Return mText & " And " & EngNumber(mCents) & " " & mSub
    End Function

    Private Function EngNumber(ByVal mNumber As Decimal) As String
        If mNumber = 0 Then Return "Zero"
        Dim mText As String = ""
        Dim mScale As Integer = 0
        Do While mNumber > 0
            Dim mGroup As Integer = CInt(mNumber Mod 1000)
            If mGroup > 0 Then mText = (EngGroup(mGroup) & mEngScale(mScale) & " " & mText).Trim
            mNumber = Decimal.Truncate(mNumber / 1000)
            mScale += 1
        Loop
        Return mText
    End Function

    Private Function EngGroup(ByVal mGroup As Integer) As String
        Dim mText As String = ""
        If mGroup >= 100 Then
            mText = mEngOne(mGroup \ 100) & " Hundred"
            mGroup = mGroup Mod 100
        End If
        If mGroup >= 20 Then
            mText &= " " & mEngTen(mGroup \ 10)
            mGroup = mGroup Mod 10
        End If
        If mGroup > 0 Then mText &= " " & mEngOne(mGroup)
        Return mText.Trim
    End Function
#End Region

#Region "Program log"
    ''' <summary>One Programlog row (OleDb), in the caller's transaction.</summary>
    Public Sub SaveLogAccess(ByVal mText As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mAction As String, ByVal mName As String,
                             ByVal mConn As OleDbConnection, ByVal mCmd As OleDbCommand, ByVal mTr As OleDbTransaction)
        SaveLogRow(mText, mFormname, mDocno, mAction, mName, mConn, mCmd, mTr)
    End Sub

    ''' <summary>One Programlog row (SQL Server), in the caller's transaction.</summary>
    Public Sub SaveLogSQLServer(ByVal mText As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mAction As String, ByVal mName As String,
                                ByVal mConn As SqlConnection, ByVal mCmd As SqlCommand, ByVal mTr As SqlTransaction)
        SaveLogRow(mText, mFormname, mDocno, mAction, mName, mConn, mCmd, mTr)
    End Sub

    ''' <summary>One Programlog row (MySQL), in the caller's transaction.</summary>
    Public Sub SaveLogMySQL(ByVal mText As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mAction As String, ByVal mName As String,
                            ByVal mConn As MySqlConnection, ByVal mCmd As MySqlCommand, ByVal mTr As MySqlTransaction)
        SaveLogRow(mText, mFormname, mDocno, mAction, mName, mConn, mCmd, mTr)
    End Sub

    ''' <summary>
    ''' Usercode and Username of the log are the logged-in user (Username is mName when one is
    ''' given); Days is today, Times the time of day. Errors go to the caller, which rolls back.
    ''' </summary>
    Private Sub SaveLogRow(ByVal mText As String, ByVal mFormname As String, ByVal mDocno As String, ByVal mAction As String, ByVal mName As String,
                           ByVal mConn As IDbConnection, ByVal mCmd As IDbCommand, ByVal mTr As IDbTransaction)
        If mCmd Is Nothing Then mCmd = mConn.CreateCommand()
        Dim mUsername As String = If(String.IsNullOrEmpty(mName), myUserName, mName)
        mCmd.Connection = mConn
        mCmd.Transaction = mTr
        mCmd.CommandType = CommandType.Text
        mCmd.CommandText = "Insert Into Programlog (Usercode,Username,Formname,Formtext,Docno,Actions,Days,Times) Values (" &
            ParamName(1) & "," & ParamName(2) & "," & ParamName(3) & "," & ParamName(4) & "," &
            ParamName(5) & "," & ParamName(6) & "," & ParamName(7) & "," & ParamName(8) & ")"
        mCmd.Parameters.Clear()
        AddParameter(mCmd, 1, "" & myUserCode)
        AddParameter(mCmd, 2, "" & mUsername)
        AddParameter(mCmd, 3, "" & mFormname)
        AddParameter(mCmd, 4, "" & mText)
        AddParameter(mCmd, 5, "" & mDocno)
        AddParameter(mCmd, 6, "" & mAction)
        AddParameter(mCmd, 7, Date.Today)
        AddParameter(mCmd, 8, Timenow())
        mCmd.ExecuteNonQuery()
        mCmd.Parameters.Clear()
    End Sub

    ''' <summary>Placeholder of parameter n in new SQL: ? for OleDb, @pn otherwise.</summary>
    Private Function ParamName(ByVal n As Integer) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & n
    End Function

    Private Sub AddParameter(ByVal mCmd As IDbCommand, ByVal n As Integer, ByVal mValue As Object)
        Dim mParam As IDbDataParameter = mCmd.CreateParameter()
        mParam.ParameterName = If(TypeOf mCmd Is OleDbCommand, "p" & n, "@p" & n)
        If TypeOf mValue Is Date Then
            mParam.DbType = DbType.Date
            If TypeOf mParam Is OleDbParameter Then CType(mParam, OleDbParameter).OleDbType = OleDbType.Date
        Else
            mParam.DbType = DbType.String
        End If
        mParam.Value = mValue
        mCmd.Parameters.Add(mParam)
    End Sub
#End Region

#Region "Settings files"
    ''' <summary>
    ''' Reads the database type (line 1) and the SQL Server sign-in (line 8, "S" = user and
    ''' password, anything else = Windows, mySQLServerVersion "SQL") from DatabaseOption.txt, the
    ''' file that TimerLogin_Tick reads for the connection.
    ''' </summary>
    Public Sub ReadDatabaseOptionFile()
        Dim mFilename As String = Application.StartupPath & "\DatabaseOption.txt"
        If Not File.Exists(mFilename) Then Exit Sub
        Try
            Dim mLines() As String = File.ReadAllLines(mFilename)
            If mLines.Length > 0 Then
                If mLines(0) = "0" Then myDatabasetype = 0
                If mLines(0) = "1" Then myDatabasetype = 1
                If mLines(0) = "2" Then myDatabasetype = 2
            End If
            mySQLServerVersion = ""
            If mLines.Length > 7 AndAlso mLines(7) <> "S" Then mySQLServerVersion = "SQL"
        Catch
        End Try
    End Sub

    ''' <summary>Writes ProgramOption.txt (Name=Value lines) as Frm_main's ReadProgramOptionFile reads it.</summary>
    Public Sub CreateProgramOption()
        Dim mFilename As String = Application.StartupPath & "\ProgramOption.txt"
        Using mWriter As StreamWriter = File.CreateText(mFilename)
            mWriter.WriteLine("Language=" & myLanguage)
            mWriter.WriteLine("MaxWatermeter=" & myMaxWatermeter)
            mWriter.WriteLine("MaxElectricmeter=" & myMaxElectricmeter)
        End Using
    End Sub

    ''' <summary>The licence file lies beside the program.</summary>
    Public Sub SetFilepath()
        myFilepath = Application.StartupPath & "\"
        myXFile = "Register.dat"
    End Sub
#End Region

#Region "Licence"
    ''' <summary>Writes a new licence file (not activated) when this machine has none.</summary>
    Public Sub CreateFile(ByVal xFile As String)
        Try
            ReadMachineId()
            Dim mPath As String = myFilepath & xFile
            If File.Exists(mPath) Then Exit Sub
            Using mWriter As StreamWriter = File.CreateText(mPath)
                mWriter.WriteLine(mySN)
            End Using
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' myActivate "N" only when the licence file's first line is the line that Frm_login's
    ''' ModifyFile writes for this machine after a correct activation key; "Y" otherwise.
    ''' </summary>
    Public Sub ReadFile(ByVal xFile As String)
        myActivate = "Y"
        Try
            ReadMachineId()
            Dim mPath As String = myFilepath & xFile
            If Not File.Exists(mPath) Then Exit Sub
            Dim mLine As String
            Using mReader As StreamReader = File.OpenText(mPath)
                mLine = mReader.ReadLine()
            End Using
            ' ModifyFile itself writes the activated file of this serial beside the licence file
            ' (a login form that is never shown); its first line is the one to compare.
            Dim mTemp As String = xFile & ".tmp"
            Dim mActivated As String
            Using mLogin As New Frm_login
                mLogin.LabelShowSN.Text = Trim(mySN)
                mLogin.ModifyFile(mTemp)
            End Using
            Using mReader As StreamReader = File.OpenText(myFilepath & mTemp)
                mActivated = mReader.ReadLine()
            End Using
            File.Delete(myFilepath & mTemp)
            If mLine IsNot Nothing AndAlso mLine = mActivated Then myActivate = "N"
        Catch
            myActivate = "Y"
        End Try
    End Sub

    ''' <summary>Ctrl+Alt+N on Frm_main: the next login asks for the activation key.</summary>
    Public Sub ActivateNow(ByVal xFile As String)
        CreateFile(xFile)
        ReadFile(xFile)
        myActivate = "Y"
    End Sub

    ''' <summary>mySID is the machine name; mySN twelve digits made from the machine name and its network address.</summary>
    Private Sub ReadMachineId()
        mySID = Environment.MachineName
        Dim mSource As String = Environment.MachineName.ToUpperInvariant() & "|" & FirstMacAddress()
        Dim mHash() As Byte
        Using mSha As SHA256 = SHA256.Create()
            mHash = mSha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(mSource))
        End Using
        Dim mDigits As String = ""
        For i As Integer = 0 To 11
            mDigits &= CStr(mHash(i) Mod 10)
        Next
        mySN = mDigits.Substring(0, 3) & "-" & mDigits.Substring(3, 3) & "-" & mDigits.Substring(6, 3) & "-" & mDigits.Substring(9, 3)
    End Sub

    Private Function FirstMacAddress() As String
        Try
            Dim mList As New List(Of String)
            For Each mNic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                If mNic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                Dim mMac As String = mNic.GetPhysicalAddress().ToString()
                If mMac.Length > 0 AndAlso mMac.Trim("0"c).Length > 0 Then mList.Add(mMac)
            Next
            mList.Sort(StringComparer.Ordinal)
            If mList.Count > 0 Then Return mList(0)
        Catch
        End Try
        Return ""
    End Function
#End Region

End Module
