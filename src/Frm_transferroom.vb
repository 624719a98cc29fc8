' Moves an occupied room's rental contract to an empty room in one database transaction. The user
' fills the source side by leaving the source room box or picking a contract, and fills the
' destination by leaving its box or picking a room. Saving then checks both rooms and unpaid
' charges, rewrites the room code in the contract's tables and swaps the two rooms' status. Every
' database method reuses the shared myConn, myCmd and mySqldr, builds a provider-specific pair
' from myDatabasetype, and opens and closes the connection itself, so these calls must not nest.
' Permissions and translated texts are loaded once on Load; they then gate saving and supply every
' message.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Public Class Frm_transferroom
    ''' <summary>
    ''' Permission flags, "Y" or "N" after upper-casing. Each stays "Y" when the Permission table
    ''' has no row for this user and form. Saving needs both add and edit rights.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    Dim mCanedit As String = "Y"
    Dim mCandelete As String = "Y"
    Dim mCanprint As String = "Y"
    Dim mCandesign As String = "Y"
    ''' <summary>
    ''' Title captured after translation. SetMode rebuilds the displayed title from it, so the
    ''' current Me.Text should not be used as the base.
    ''' </summary>
    Dim mFormtext As String = ""
    ''' <summary>
    ''' Message texts. These defaults are replaced when the language file has MSG lines with the
    ''' keys ADD, EDT, DEL, WAN, WAN2, WAN3, DUP, NFD or ERR. mErrorMsg is put in front of exception
    ''' messages.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการย้ายห้องพักนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    ''' <summary>
    ''' mWarningMsg, mWarningMsg2 and mWarningMsg3 reject a bad source room, a bad destination room
    ''' and unpaid charges, in the order EditData checks them.
    ''' </summary>
    Dim mWarningMsg As String = "ไม่พบข้อมูลห้องพักต้นทางที่สามารย้ายได้ โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ไม่พบข้อมูลห้องพักปลายทางที่สามารย้ายได้ โปรดตรวจสอบ !"
    Dim mWarningMsg3 As String = "เลขที่สัญญานี้ยังค้างชำระค่าใช้จ่ายอยู่ โปรดตรวจสอบ !"
    Dim mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    Dim mDupMsg As String = "ข้อมูลซ้ำ โปรดตรวจสอบ !"
    Private Sub Frm_transferroom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The language file is created before it is read. mFormtext is captured after SetLanguage
        ' so that a translated FRM title becomes the base. The permission check runs before
        ' ClearText because it may close the form.
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Applies the comma-separated language file named after the form. The first field picks the
    ''' kind of control or message, and the whole split line goes to the matching ShowLang helper. A
    ''' missing file leaves the designer texts and the default messages.
    ''' </summary>
    Private Sub SetLanguage()
        Dim strPath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(strPath) Then Exit Sub
        Using objReader As IO.StreamReader = IO.File.OpenText(strPath)
            Dim strSource As String = objReader.ReadLine()
            Do While Not strSource Is Nothing
                Dim strSplit As String() = Split(strSource, ",")
                Dim strObject As String = Trim(strSplit(0))
                If strObject = "LAB" Or strObject = "BTN" _
                  Or strObject = "CHB" Or strObject = "TOT" _
                  Or strObject = "GRB" Or strObject = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, strSplit)
                ElseIf strObject = "RBT" Then
                    ShowLangRadio(Me, TabControl, strSplit)
                ElseIf strObject = "CMB" Then
                    ShowLangCombo(Me, TabControl, strSplit)
                ElseIf strObject = "FRM" Then
                    ShowLangForm(Me, strSplit)
                ElseIf strObject = "TST" Or strObject = "TSP" Then
                    ShowLangToolStrip(Me, strSplit)
                ElseIf strObject = "MSG" Then
                    ' The second field is the message key. For example, a line starting
                    ' "MSG,WAN2," replaces the destination warning.
                    If strSplit(1) = "ADD" Then mAddMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "EDT" Then mEditMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "WAN" Then mWarningMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "DUP" Then mDupMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strSplit(1), strSplit)
                    If strSplit(1) = "ERR" Then mErrorMsg = ShowLangMSG(strSplit(1), strSplit)
                End If
                strSource = objReader.ReadLine()
                ' Reading stops at the first blank line. At end of file ReadLine gives Nothing,
                ' which Trim turns into an empty string, so the same test also ends the loop
                ' there.
                If Trim(strSource).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub
    Private Function ParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
    ''' <summary>
    ''' Loads this user's rights for this form from the Permission table and applies them to the
    ''' toolbar and to the form itself.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim strSQL As String = ""
        Dim mFormname As String = Me.Name
        Try
            With myConn
                ' An already open shared connection is closed first so that its connection string
                ' can be set.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From Permission Where Usercode=" & ParamName("Usercode") & " "
            strSQL = strSQL & "And Formname=" & ParamName("Formname")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. With no row, every flag keeps its "Y" default
            ' and the toolbar stays enabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                If mCanadd = "N" Or mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                ' Without open rights the form closes itself while it is still loading.
                If mCanopen = "N" Then
                    myConn.Close()
                    Me.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts. Enter and Down move to the next control and Up to the previous one by
    ''' simulated Tab; F2 saves, F4 clears, F9 closes and F12 toggles the title through SwitchMode.
    ''' </summary>
    Private Sub Frm_transferroom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()

        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()

        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name
            Dim Child As New Frm_language
            With Child
                .Location = New Point(129, 101)
                .ShowDialog()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Swallows the Enter character after KeyDown has turned the key into a Tab, so the character
    ''' isn't passed on as a keystroke.
    ''' </summary>
    Private Sub Frm_transferroom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' A second handler on the same event, doing the same thing.
    ''' </summary>
    Private Sub Frm_bookcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to Add mode and empties both sides. Focus goes to the source room code so
    ''' the next entry starts there.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        TxtRoomcodesr.Text = ""
        TxtRoomnamesr.Text = ""
        TxtArcarddoc.Text = ""
        TxtDocname.Text = ""
        TxtRoomcodetr.Text = ""
        TxtRoomnametr.Text = ""
        TxtRoomcodesr.Focus()
    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' F2 and the Save button both come here. EditData repeats the rights check, so calling it
    ''' directly is still guarded.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" Or mCanedit = "N" Then Exit Sub
        EditData()
    End Sub
    ''' <summary>
    ''' Transfers the contract in TxtArcarddoc from room TxtRoomcodesr to room TxtRoomcodetr. Three
    ''' read-only checks run first; any failure shows a warning and returns before anything is
    ''' written. Then all updates and the log entry run in one transaction that is committed at
    ''' once.
    ''' </summary>
    Private Sub EditData()
        If mCanadd = "N" Or mCanedit = "N" Then Exit Sub
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, _
             MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' A fresh provider-specific connection and command replace the shared ones on each save.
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
        Dim strSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mCheckdata As String = "Y"
            Dim mCheckfirst As String = "Y"
            strSQL = "Select * From Roomcode Where Roomcode= " & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                mySqldr = .ExecuteReader
            End With
            ' Source room rule: the row must exist, have status "OCC", and have a non-empty Refdoc
            ' equal to the typed contract number. For example, room A101 with Refdoc C001 passes
            ' for contract C001 but fails for C002.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If mySqldr.Item("Refdoc") = "" Then
                    mCheckdata = "N"
                End If
                If mySqldr.Item("Roomstatus") <> "OCC" Then
                    mCheckdata = "N"
                End If
                If mySqldr.Item("Refdoc") <> TxtArcarddoc.Text Then
                    mCheckdata = "N"
                End If
            Else
                mCheckdata = "N"
            End If
            mySqldr.Close()
            If mCheckdata = "N" Then
                MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Exit Sub inside the Try still runs the Finally block, which resets the title and
                ' closes the connection.
                Exit Sub
            End If
            Dim mRoomcodehead As String = ""
            Dim mRoomnamehead As String = ""
            Dim mRoomtypecodehead As String = ""
            Dim mBuildcodehead As String = ""
            Dim mFloorcodehead As String = ""
            Dim mRentmoney As Decimal = 0

            ' Destination room rule: the row must exist, have an empty Refdoc and have status
            ' "EMP". Its code, name, type, building and floor are kept for the contract header
            ' update.
            strSQL = "Select * From Roomcode Where Roomcode= " & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodetr.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mRoomcodehead = mySqldr.Item("Roomcode")
                mRoomnamehead = mySqldr.Item("Roomname")
                mRoomtypecodehead = mySqldr.Item("Roomtypecode")
                mBuildcodehead = mySqldr.Item("Buildcode")
                mFloorcodehead = mySqldr.Item("Floorcode")
                mRentmoney = mySqldr.Item("Price")

                If mySqldr.Item("Refdoc") <> "" Then
                    mCheckfirst = "N"
                End If
                If mySqldr.Item("Roomstatus") <> "EMP" Then
                    mCheckfirst = "N"
                End If
            Else
                mCheckfirst = "N"
            End If
            mySqldr.Close()
            If mCheckfirst = "N" Then
                MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If


            ' Any row of this contract for the source room with Paystatus 'N' blocks the transfer,
            ' so outstanding charges must be settled first.
            strSQL = "Select * From  View_arcard Where Arcarddoc=" & ParamName("Arcarddoc") & " And Paystatus='N' "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The destination room's Price is read again and becomes the contract's new Rentmoney.
            Dim mPrice As Decimal = 0
            strSQL = "Select * From  Roomcode Where Roomcode=" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", mRoomcodehead)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mPrice = mySqldr.Item("Price")
            End If
            mySqldr.Close()

            ' From here on, every command carries myTr, so all eight updates and the log row
            ' commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The header row is moved to the new room and takes over its name, rent, type,
            ' building and floor. Parameters are added in marker order, as OleDb needs: the new
            ' values first, then the Arcarddoc and old Roomcode of the Where clause.
            strSQL = " Update Arcardhead Set "
            strSQL = strSQL & " Roomcode = " & ParamName("Newroomcode") & ","
            strSQL = strSQL & " Roomname = " & ParamName("Roomname") & ","
            strSQL = strSQL & " Rentmoney = " & ParamName("Rentmoney") & ","
            strSQL = strSQL & " Roomtypecode = " & ParamName("Roomtypecode") & ","
            strSQL = strSQL & " Buildcode = " & ParamName("Buildcode") & ","
            strSQL = strSQL & " Floorcode = " & ParamName("Floorcode") & " "
            strSQL = strSQL & " Where Arcarddoc=" & ParamName("Arcarddoc") & " "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Newroomcode", mRoomcodehead)
                .Parameters.AddWithValue("@Roomname", mRoomnamehead)
                .Parameters.AddWithValue("@Rentmoney", mPrice)
                .Parameters.AddWithValue("@Roomtypecode", mRoomtypecodehead)
                .Parameters.AddWithValue("@Buildcode", mBuildcodehead)
                .Parameters.AddWithValue("@Floorcode", mFloorcodehead)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With

            ' This and the next four updates repoint the contract's rows in Arcardinroom,
            ' Arcardroommoney, Reservemoney, Insuremoney and Depositmoney. Each matches on the
            ' contract and the old room code and sets the new code, with parameters in the same
            ' marker order.
            strSQL = " Update Arcardinroom Set "
            strSQL = strSQL & " Roomcode = " & ParamName("Newroomcode") & " "
            strSQL = strSQL & " Where Arcarddoc=" & ParamName("Arcarddoc") & " "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Newroomcode", mRoomcodehead)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With

            strSQL = " Update Arcardroommoney Set "
            strSQL = strSQL & " Roomcode = " & ParamName("Newroomcode") & " "
            strSQL = strSQL & " Where Arcarddoc=" & ParamName("Arcarddoc") & " "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Newroomcode", mRoomcodehead)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With

            strSQL = " Update Reservemoney Set "
            strSQL = strSQL & " Roomcode = " & ParamName("Newroomcode") & " "
            strSQL = strSQL & " Where Arcarddoc=" & ParamName("Arcarddoc") & " "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Newroomcode", mRoomcodehead)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With


            strSQL = " Update Insuremoney Set "
            strSQL = strSQL & " Roomcode = " & ParamName("Newroomcode") & " "
            strSQL = strSQL & " Where Arcarddoc=" & ParamName("Arcarddoc") & " "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Newroomcode", mRoomcodehead)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With

            strSQL = " Update Depositmoney Set "
            strSQL = strSQL & " Roomcode = " & ParamName("Newroomcode") & " "
            strSQL = strSQL & " Where Arcarddoc=" & ParamName("Arcarddoc") & " "
            strSQL = strSQL & " And Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Newroomcode", mRoomcodehead)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With

            ' The source room is freed: its contract reference is cleared and its status set to
            ' "EMP", the state the destination check requires.
            strSQL = " Update Roomcode Set "
            strSQL = strSQL & " Refdoc = '',"
            strSQL = strSQL & " Roomstatus = 'EMP' "
            strSQL = strSQL & " Where  Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodesr.Text)
                .ExecuteNonQuery()
            End With


            ' The destination room is marked occupied by this contract, the state the source check
            ' requires, so the contract can later be transferred again from there.
            strSQL = " Update Roomcode Set "
            strSQL = strSQL & " Refdoc = " & ParamName("Arcarddoc") & ","
            strSQL = strSQL & " Roomstatus = 'OCC' "
            strSQL = strSQL & " Where Roomcode =" & ParamName("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcodetr.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The log entry, action "E" with text such as "A101 Transfer to B202", is written
            ' through the same connection, command and transaction. It is therefore committed only
            ' together with the transfer.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtRoomcodesr.Text & " Transfer to " & TxtRoomcodetr.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtRoomcodesr.Text & " Transfer to " & TxtRoomcodetr.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtRoomcodesr.Text & " Transfer to " & TxtRoomcodetr.Text, "E", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()

            ' After a successful transfer, the form is cleared only when the shared myClearText
            ' setting is "Y".
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' On any failure the transaction is rolled back. The empty Catch swallows a rollback
            ' error, such as when the failure happened before BeginTransaction.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Runs on every exit, including the warning returns, so the title is back in Add mode
            ' and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Leaving the source room box with a non-blank code looks up that room's open contract.
    ''' </summary>
    Private Sub TxtRoomcodesr_Leave(sender As Object, e As System.EventArgs) Handles TxtRoomcodesr.Leave
        If Trim(TxtRoomcodesr.Text).Length > 0 Then
            ShowArcard(TxtRoomcodesr.Text, "ROOM")
        End If
    End Sub
    ''' <summary>
    ''' The contract picker returns its choice in the shared myFormParameterStrA. A blank value
    ''' leaves the form unchanged.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As Object, e As System.EventArgs) Handles BtnSeek.Click
        Dim Child As New Frm_seekarcard
        With Child
            .Location = New Point(129, 101)
            .ShowDialog(Me)
        End With
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcard(myFormParameterStrA, "CARD")
        End If
    End Sub
    ''' <summary>
    ''' Fills the source side from Arcardhead. Mode "CARD" looks up by contract number; any other
    ''' mode looks up by room code among contracts with Cardstatus 'N'. Only the first row is used.
    ''' With no row, the four source boxes are cleared, so a room without such a contract empties
    ''' what was typed.
    ''' </summary>
    Private Sub ShowArcard(SeekCode As String, mChktype As String)
        If SeekCode.Length = 0 Then Exit Sub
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
        Dim strSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From Arcardhead "
            If mChktype = "CARD" Then
                strSQL = strSQL & " Where Arcarddoc=" & ParamName("Seekcode") & " "
            Else
                strSQL = strSQL & " Where Cardstatus='N' "
                strSQL = strSQL & " And Roomcode=" & ParamName("Seekcode") & " "
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Seekcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The room code box is overwritten from the row, so in "CARD" mode it follows the
                ' chosen contract.
                TxtRoomcodesr.Text = mySqldr.Item("Roomcode")
                TxtRoomnamesr.Text = mySqldr.Item("Roomname")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDocname.Text = mySqldr.Item("Docname")
            Else
                TxtRoomcodesr.Text = ""
                TxtRoomnamesr.Text = ""
                TxtArcarddoc.Text = ""
                TxtDocname.Text = ""
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the destination box with a non-blank code loads that room's name.
    ''' </summary>
    Private Sub TxtRoomcodetr_Leave(sender As Object, e As System.EventArgs) Handles TxtRoomcodetr.Leave
        If Trim(TxtRoomcodetr.Text).Length > 0 Then
            ShowRoomcode(TxtRoomcodetr.Text)
        End If
    End Sub
    ''' <summary>
    ''' The room picker gets this form's name in its TxtForm box and "EMP" in the shared
    ''' myFormParameterStrB, both set before ShowDialog. Its result comes back in
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub BtnSeektr_Click(sender As Object, e As System.EventArgs) Handles BtnSeektr.Click
        Dim Child As New Frm_seekroomcode
        With Child
            .Location = New Point(129, 101)
            .TxtForm.Text = Me.Name
            myFormParameterStrB = "EMP"
            .ShowDialog(Me)
        End With
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRoomcode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Fills the destination code and name from Roomcode, or clears both when the room doesn't
    ''' exist. No status is checked here; EditData makes sure the room is empty before saving.
    ''' </summary>
    Private Sub ShowRoomcode(SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub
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
        Dim strSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strSQL = "Select * From Roomcode Where Roomcode=" & ParamName("Seekcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Seekcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtRoomcodetr.Text = mySqldr.Item("Roomcode")
                TxtRoomnametr.Text = mySqldr.Item("Roomname")
            Else
                TxtRoomcodetr.Text = ""
                TxtRoomnametr.Text = ""
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
End Class
