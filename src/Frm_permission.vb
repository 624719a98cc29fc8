Imports System.IO
Public Class Frm_permission
    ''' <summary>
    ''' Permission flags for the signed-in user on this form, held as "Y" or "N". CleckPermission
    ''' loads them from the Permission table. Both start as "Y", so when no row exists for this user
    ''' and form, everything stays allowed. AddData returns at once when mCanadd is "N".
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"

    ''' <summary>
    ''' Default message texts. SetLanguage replaces the error, add-confirm and warning texts with
    ''' MSG lines coded ERR, ADD and WAN. AddData, ShowPermission, BtnAddAuto and ShowFormselect put
    ''' mErrorMsg in front of the exception text in their error boxes.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mEditMsg As String = "ต้องการแก้ไขข้อมูลนี้หรือไม่ ? "
    Dim mDeleteMsg As String = "ต้องการลบข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่มีการป้อนรหัสผู้ใช้งาน โปรดตรวจสอบ !"

    ''' <summary>
    ''' Order matters here. Captions are applied first, so any dialog raised later already shows
    ''' translated text. CleckPermission can then disable the toolbar or queue the form to close.
    ''' ClearText runs last and binds the grid to its blank starting rows through SetTemp.
    ''' </summary>
    Private Sub Frm_permission_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '------------------- ประกาศใช้ทุกฟอร์ม --------------------------
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        CleckPermission()
        ClearText()

    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the application folder. Each line is a
    ''' comma-separated list whose first field is a tag, and the tag chooses which shared helper
    ''' applies the line. With no file, the designer texts and default messages stay as they are.
    ''' </summary>
    Private Sub SetLanguage()
        '--------------- ประกาศใช้ทุกฟอร์ม ----------------
        Dim strFile As String
        Dim myReadLine As String
        strFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not File.Exists(strFile) Then
            Exit Sub
        End If
        Using objReader As StreamReader = File.OpenText(strFile)
            myReadLine = objReader.ReadLine()
            Do Until myReadLine Is Nothing

                ' The field array is passed whole to the helpers, which read the remaining fields
                ' themselves. For MSG lines, the second field is the message code.
                Dim myVStr As String() = Split(myReadLine, ",")
                Dim myTag As String = Trim(myVStr(0))

                ' Labels, buttons, check boxes, tooltips, group boxes and tabs all go through one
                ' helper, which also gets the ToolTip component.
                If myTag = "LAB" Or myTag = "BTN" Or myTag = "CHB" Or myTag = "TOT" Or myTag = "GRB" Or myTag = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, myVStr)
                End If
                If myTag = "RBT" Then
                    ShowLangRadio(Me, TabControl, myVStr)
                End If
                If myTag = "CMB" Then
                    ShowLangCombo(Me, TabControl, myVStr)
                End If
                If myTag = "FRM" Then
                    ShowLangForm(Me, myVStr)
                End If
                If myTag = "TST" Or myTag = "TSP" Then
                    ShowLangToolStrip(Me, myVStr)
                End If
                If myTag = "GRD" Then
                    ShowLangGrid(Me, GridView, myVStr)
                End If
                If myTag = "MSG" Then
                    ' Only the three codes handled here change the messages. A MSG line with any
                    ' other code is read and ignored.
                    If myVStr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(myVStr(1), myVStr)
                    End If
                    If myVStr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(myVStr(1), myVStr)
                    End If
                    If myVStr(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(myVStr(1), myVStr)
                    End If
                End If
                myReadLine = objReader.ReadLine()
                ' Reading stops at end of file, where Trim of Nothing has length 0, and also at
                ' the first blank line after the first line. Lines after a blank line are never
                ' applied.
                If Trim(myReadLine).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub

    Private Function SqlParam(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Looks up the Permission row for the current user (myUserCode) and this form's Name, then
    ''' applies its Canopen and Canadd values. A database error is shown and the form stays usable
    ''' with the default "Y" flags.
    ''' </summary>
    Private Sub CleckPermission()

        ' Chooses the provider classes for the shared myConn and myCmd from myDatabasetype. A
        ' value outside 0 to 2 leaves whatever objects those shared variables already held.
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


        Dim mySql As String = ""
        Dim mFormname As String = Me.Name

        Try
            With myConn
                ' ADO.NET does not allow ConnectionString to change on an open connection, so any
                ' open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' For type 0 the text becomes "Select * From Permission Where Usercode=? And
            ' Formname=?". For types 1 and 2 it becomes "... Usercode=@Usercode And
            ' Formname=@Formname".
            mySql = "Select * From Permission Where Usercode=" & SqlParam("Usercode") & " "
            mySql = mySql & "And Formname=" & SqlParam("Formname")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.Clear()
                ' Added in the same order as the markers, which keeps the positional OleDb case
                ' matched to the right values.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used. HasRows tells whether any row came back at all.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Only the exact value "N" blocks anything. Any other stored value leaves the
                ' toolbar enabled and the form open.
                mCanopen = mySqldr.Item("Canopen")
                mCanadd = mySqldr.Item("Canadd")

                If mCanadd = "N" Then
                    ToolStrip.Enabled = False
                End If

                If mCanopen = "N" Then
                    myConn.Close()
                    ' This runs during Load. BeginInvoke queues Close to run after the Load
                    ' handler returns, so the form is not closed from inside its own Load event.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("Error !  " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Resets the grid to an empty editing table. The query for the literal user code 'Blank'
    ''' supplies the Permission column layout; any rows actually stored under that code would also
    ''' appear. The method then appends 21 blank rows and clears the six "all" check boxes.
    ''' </summary>
    Private Sub SetTemp()

        Dim myDataset As DataSet
        Dim i As Integer
        Dim mySql As String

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

        mySql = ""
        Try
            mySql = "Select * From Permission Where Usercode='Blank'"

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Permission")
            ' The grid is bound to a fresh table, so edits made earlier are discarded.
            GridControl.DataSource = myDataset.Tables("Permission")
            myConn.Close()

            ' These are 21 placeholder rows with an empty Formname and every flag set to "0".
            ' AddData skips rows whose Formname is empty, so placeholders that are never filled in
            ' are not saved.
            For i = 1 To 21
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Formname"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Formtext"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Canopen"), "0")
                GridView.SetFocusedRowCellValue(GridView.Columns("Canadd"), "0")
                GridView.SetFocusedRowCellValue(GridView.Columns("Canedit"), "0")
                GridView.SetFocusedRowCellValue(GridView.Columns("Candelete"), "0")
                GridView.SetFocusedRowCellValue(GridView.Columns("Canprint"), "0")
                GridView.SetFocusedRowCellValue(GridView.Columns("Candesign"), "0")
            Next
            GridView.MoveFirst()

            ' Clearing a box only raises its CheckedChanged handler if the box was checked. Those
            ' handlers only touch rows with a non-blank Formname, so the blank rows stay
            ' unchanged.
            CheckBoxOpenall.Checked = False
            CheckBoxAddall.Checked = False
            CheckBoxEditall.Checked = False
            CheckBoxDeleteall.Checked = False
            CheckBoxPrintall.Checked = False
            CheckBoxDesignall.Checked = False

        Catch ex As Exception
            MessageBox.Show("Error !  " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Shared by the Clear button, F4 and the post-save reset. It empties the user code, reloads
    ''' the blank grid and returns focus to the code box.
    ''' </summary>
    Private Sub ClearText()
        TxtUsercode.Text = ""
        SetTemp()
        TxtUsercode.Focus()
    End Sub

    Private Sub ToolStripSave_Click(sender As Object, e As EventArgs) Handles ToolStripSave.Click
        AddData()
    End Sub
    ''' <summary>
    ''' Saves the grid as the complete permission set for the user code in TxtUsercode. It checks
    ''' mCanadd, requires a user code and asks for confirmation, then runs inside one transaction.
    ''' If the user already has rows, they are all deleted first. Then each grid row with a Formname
    ''' is inserted with its six flags written as 'Y' or 'N'. Either every row is written or, on an
    ''' error, the rollback leaves the stored rows as they were.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If

        GridView.Focus()
        TxtUsercode.Focus()

        If TxtUsercode.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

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

        Dim mySql As String = ""
        Dim i As Integer

        Try
            ' Answering No skips all database work. The Finally block still closes the connection
            ' and resets the cursor.
            If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Cursor.Current = Cursors.WaitCursor

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' Every later command on this connection is attached to this transaction. The
                ' existence check, delete and inserts therefore commit or roll back together.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' This query only decides which branch runs: plain inserts, or delete then insert.
                mySql = "Select * From Permission Where Usercode=" & SqlParam("Usercode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    ' The reader is closed before myCmd is reused for inserts, because an open
                    ' reader generally blocks further commands on the same connection.
                    mySqldr.Close()

                    GridView.MoveFirst()
                    ' The loop walks the grid by moving the focused row. Each pass reads the
                    ' focused row and then calls MoveNext, so it has to start from MoveFirst.
                    For i = 0 To GridView.RowCount - 1
                        If GridView.GetFocusedRowCellValue("Formname").Length > 0 Then
                            mySql = "Insert Into Permission (Usercode,Formname,Formtext,Canopen,"
                            mySql = mySql & "Canadd,Canedit,Candelete,Canprint,Candesign)"
                            ' The flags are written as literals. Only the user code, form name and
                            ' form text are parameters, in that order, matching the three
                            ' AddWithValue calls below.
                            mySql = mySql & " Values (" & SqlParam("Usercode") & ","

                            mySql = mySql & SqlParam("Formname") & ","
                            mySql = mySql & SqlParam("Formtext") & ","

                            ' A cell value that compares equal to True is saved as 'Y', anything
                            ' else as 'N'. For example, with only Canopen ticked, the values end
                            ' with 'Y','N','N','N','N','N').
                            If GridView.GetFocusedRowCellValue("Canopen") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Canadd") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Canedit") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Candelete") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Canprint") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Candesign") = True Then
                                mySql = mySql & "'Y')"
                            Else
                                mySql = mySql & "'N')"
                            End If

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                                ' Appending an empty string turns the cell value into text, so a
                                ' missing value is stored as empty text.
                                .Parameters.AddWithValue("@Formname", GridView.GetFocusedRowCellValue("Formname") & "")
                                .Parameters.AddWithValue("@Formtext", GridView.GetFocusedRowCellValue("Formtext") & "")
                                .ExecuteNonQuery()
                            End With
                        End If
                        GridView.MoveNext()
                    Next
                    ' One commit covers all inserted rows. If any insert failed, control would
                    ' already be in the Catch block.
                    myTr.Commit()
                    GridView.MoveFirst()
                    mySqldr.Close()

                Else

                    mySqldr.Close()

                    ' The stored set is replaced, not merged. A form removed from the grid loses
                    ' its row for this user, and a form added to the grid gets a new row.
                    mySql = "Delete From Permission Where Usercode=" & SqlParam("Usercode")

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                        .ExecuteNonQuery()
                    End With

                    GridView.MoveFirst()
                    For i = 0 To GridView.RowCount - 1
                        If GridView.GetFocusedRowCellValue("Formname").Length > 0 Then
                            mySql = "Insert Into Permission (Usercode,Formname,Formtext,Canopen,"
                            mySql = mySql & "Canadd,Canedit,Candelete,Canprint,Candesign)"
                            mySql = mySql & " Values (" & SqlParam("Usercode") & ","

                            mySql = mySql & SqlParam("Formname") & ","
                            mySql = mySql & SqlParam("Formtext") & ","

                            If GridView.GetFocusedRowCellValue("Canopen") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Canadd") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Canedit") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Candelete") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Canprint") = True Then
                                mySql = mySql & "'Y',"
                            Else
                                mySql = mySql & "'N',"
                            End If

                            If GridView.GetFocusedRowCellValue("Candesign") = True Then
                                mySql = mySql & "'Y')"
                            Else
                                mySql = mySql & "'N')"
                            End If

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Usercode", TxtUsercode.Text)
                                .Parameters.AddWithValue("@Formname", GridView.GetFocusedRowCellValue("Formname") & "")
                                .Parameters.AddWithValue("@Formtext", GridView.GetFocusedRowCellValue("Formtext") & "")
                                .ExecuteNonQuery()
                            End With
                        End If
                        GridView.MoveNext()
                    Next

                    myTr.Commit()
                    GridView.MoveFirst()
                    mySqldr.Close()

                End If

                ' myClearText is a shared setting. When it is "Y", the grid and code box reset
                ' after each successful save.
                If myClearText = "Y" Then ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' The rollback sits in its own Try, so a failure during rollback cannot replace
                ' the error message already shown.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on success, on error and when the user declines the save.
            myConn.Close()
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Adds one blank row with all flags "0", the same shape as the SetTemp placeholders.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddItem.Click
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Formname"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Formtext"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Canopen"), "0")
        GridView.SetFocusedRowCellValue(GridView.Columns("Canadd"), "0")
        GridView.SetFocusedRowCellValue(GridView.Columns("Canedit"), "0")
        GridView.SetFocusedRowCellValue(GridView.Columns("Candelete"), "0")
        GridView.SetFocusedRowCellValue(GridView.Columns("Canprint"), "0")
        GridView.SetFocusedRowCellValue(GridView.Columns("Candesign"), "0")
    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRemoveItem.Click
        ' Removes rows from the grid only. The database changes when the grid is saved, where
        ' missing forms lose their rows.
        GridView.DeleteSelectedRows()
    End Sub
    ''' <summary>
    ''' Replaces the grid with one row per line of Language\Formlist.ns, with all flags 0. The blank
    ''' 'Blank' query gives the table its columns. DataAdapter.Fill opens a closed connection itself
    ''' and closes it again, so myConn need not be open here.
    ''' </summary>
    Private Sub BtnAddAuto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAddAuto.Click
        Dim strFile As String = ""
        Dim myDatarow As DataRow
        Dim myDatasetActive As DataSet
        Dim myReadLine As String
        Dim myFormname As String = ""
        Dim myFormText As String = ""
        Dim mySql As String = ""

        strFile = Application.StartupPath & "\Language\Formlist.ns"
        If Not File.Exists(strFile) Then Exit Sub

        Try
            Using objReader As StreamReader = File.OpenText(strFile)

                mySql = ""
                mySql = "Select * From Permission Where Usercode='Blank'"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select

                myDatasetActive = New DataSet
                myAdapter.Fill(myDatasetActive, "Permission")

                myReadLine = objReader.ReadLine

                Do Until myReadLine Is Nothing

                    Dim myVStr As String() = Split(myReadLine, ",")
                    myFormname = Trim(myVStr(0))
                    myFormText = ""
                    ' The Formlist line holds the form name followed by three captions. myLanguage
                    ' "TH", "EN" or "OT" picks field 1, 2 or 3. Any other language leaves the
                    ' caption empty. A line with too few fields throws, and the Catch shows the
                    ' error.
                    If myLanguage = "TH" Then
                        myFormText = Trim(myVStr(1))
                    End If
                    If myLanguage = "EN" Then
                        myFormText = Trim(myVStr(2))
                    End If
                    If myLanguage = "OT" Then
                        myFormText = Trim(myVStr(3))
                    End If

                    myDatarow = myDatasetActive.Tables("Permission").NewRow()
                    myDatarow("Formname") = myFormname
                    myDatarow("Formtext") = myFormText
                    myDatarow("Canopen") = 0
                    myDatarow("Canadd") = 0
                    myDatarow("Canedit") = 0
                    myDatarow("Candelete") = 0
                    myDatarow("Canprint") = 0
                    myDatarow("Candesign") = 0
                    myDatasetActive.Tables("Permission").Rows.Add(myDatarow)

                    myReadLine = objReader.ReadLine
                    ' As in SetLanguage, a blank line ends the list.
                    If Trim(myReadLine).Length = 0 Then Exit Do
                Loop
                objReader.Close()

                ' The previous grid contents and ticks are dropped. Usercode is left empty in
                ' these rows because AddData takes it from TxtUsercode.
                GridControl.DataSource = myDatasetActive.Tables("Permission")

            End Using
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' The lookup dialog returns its choice through the shared myFormParameterStrA. A blank result
    ''' means nothing was picked. Setting TxtUsercode.Text here does not raise its Leave event, so
    ''' ShowPermission runs only once.
    ''' </summary>
    Private Sub BtnSeek_Click_1(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim NewFrm As Frm_seekpersoncode
        NewFrm = New Frm_seekpersoncode()
        NewFrm.Location = New Point(myScreenX, myScreenY)
        NewFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPermission(myFormParameterStrA)
            TxtUsercode.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' Loads the stored rows for a user code into the grid, converting 'Y' and 'N' to 1 and 0, and
    ''' sets each "all" box when every row grants that right. A user with no rows gets the blank
    ''' SetTemp grid instead.
    ''' </summary>
    Private Sub ShowPermission(SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If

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

        Dim mySql As String = ""
        ' Each "all" flag starts as "Y" and drops to "N" at the first row lacking that right. For
        ' example, Canadd values Y, Y, N give myAddall "N", while Canopen values Y, Y, Y keep
        ' myOpenall "Y".
        Dim myOpenall As String = "Y"
        Dim myAddall As String = "Y"
        Dim myEditall As String = "Y"
        Dim myDeleteall As String = "Y"
        Dim myPrintall As String = "Y"
        Dim myDesignall As String = "Y"

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '------------------------------------------------
            Dim myDatasetnew As DataSet
            mySql = ""
            mySql = "Select * From Permission Where Usercode='Blank'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDatasetnew = New DataSet
            myAdapter.Fill(myDatasetnew, "Permission")
            '-------------------------------------
            Dim myDatasetold As DataSet
            mySql = ""
            mySql = "Select * From Permission Where Usercode=" & SqlParam("Usercode")
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' The same marker rules as SqlParam apply. This is the only parameter, so the OleDb
            ' position is unambiguous.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Usercode", SeekCode)
            myDatasetold = New DataSet
            myAdapter.Fill(myDatasetold, "Permission")
            '-----------------------------------------------------------
            If myDatasetold.Tables("Permission").Rows.Count > 0 Then
                For i = 0 To myDatasetold.Tables("Permission").Rows.Count - 1
                    Dim myDatarow As DataRow
                    myDatarow = myDatasetnew.Tables("Permission").NewRow()
                    myDatarow("Usercode") = SeekCode
                    myDatarow("Formname") = myDatasetold.Tables("Permission").Rows(i).Item("Formname")
                    myDatarow("Formtext") = myDatasetold.Tables("Permission").Rows(i).Item("Formtext")
                    ' Any stored value other than "Y" counts as denied and shows as unticked.
                    If myDatasetold.Tables("Permission").Rows(i).Item("Canopen") = "Y" Then
                        myDatarow("Canopen") = 1
                    Else
                        myDatarow("Canopen") = 0
                        myOpenall = "N"
                    End If
                    If myDatasetold.Tables("Permission").Rows(i).Item("Canadd") = "Y" Then
                        myDatarow("Canadd") = 1
                    Else
                        myDatarow("Canadd") = 0
                        myAddall = "N"
                    End If
                    If myDatasetold.Tables("Permission").Rows(i).Item("Canedit") = "Y" Then
                        myDatarow("Canedit") = 1
                    Else
                        myDatarow("Canedit") = 0
                        myEditall = "N"
                    End If
                    If myDatasetold.Tables("Permission").Rows(i).Item("Candelete") = "Y" Then
                        myDatarow("Candelete") = 1
                    Else
                        myDatarow("Candelete") = 0
                        myDeleteall = "N"
                    End If
                    If myDatasetold.Tables("Permission").Rows(i).Item("Canprint") = "Y" Then
                        myDatarow("Canprint") = 1
                    Else
                        myDatarow("Canprint") = 0
                        myPrintall = "N"
                    End If
                    If myDatasetold.Tables("Permission").Rows(i).Item("Candesign") = "Y" Then
                        myDatarow("Candesign") = 1
                    Else
                        myDatarow("Candesign") = 0
                        myDesignall = "N"
                    End If
                    myDatasetnew.Tables("Permission").Rows.Add(myDatarow)
                Next
                ' The boxes are cleared before the new table is bound. Any handler raised by the
                ' clearing then changes the old table, not the loaded flags. The later Checked =
                ' True calls then set only the boxes this user's rows justify, without a box left
                ' checked from the previous user.
                CheckBoxOpenall.Checked = False
                CheckBoxAddall.Checked = False
                CheckBoxEditall.Checked = False
                CheckBoxDeleteall.Checked = False
                CheckBoxPrintall.Checked = False
                CheckBoxDesignall.Checked = False
                GridControl.DataSource = myDatasetnew.Tables("Permission")

                ' Checking a box runs its handler, which writes "1" into rows that already hold 1,
                ' so the loaded values stay the same.
                If myOpenall = "Y" Then CheckBoxOpenall.Checked = True
                If myAddall = "Y" Then CheckBoxAddall.Checked = True
                If myEditall = "Y" Then CheckBoxEditall.Checked = True
                If myDeleteall = "Y" Then CheckBoxDeleteall.Checked = True
                If myPrintall = "Y" Then CheckBoxPrintall.Checked = True
                If myDesignall = "Y" Then CheckBoxDesignall.Checked = True

            Else
                ' SetTemp opens and closes myConn itself, and the Close call that follows has no
                ' further effect.
                SetTemp()
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Walks every row by moving focus. It writes "1" or "0" into Canopen for rows with a non-blank
    ''' Formname and leaves placeholder rows alone. Focus then returns to the first row. The handler
    ''' also runs when code changes Checked, as in SetTemp and ShowPermission.
    ''' </summary>
    Private Sub CheckBoxOpenall_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxOpenall.CheckedChanged
        GridView.MoveFirst()
        If CheckBoxOpenall.Checked = True Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canopen"), "1")
                End If
                GridView.MoveNext()
            Next
        ElseIf CheckBoxOpenall.Checked = False Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canopen"), "0")
                End If
                GridView.MoveNext()
            Next
        End If
        GridView.MoveFirst()
    End Sub
    ''' <summary>
    ''' Same walk as the open box, applied to the Canadd column.
    ''' </summary>
    Private Sub CheckBoxAddall_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAddall.CheckedChanged
        GridView.MoveFirst()
        If CheckBoxAddall.Checked = True Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canadd"), "1")
                End If
                GridView.MoveNext()
            Next
        ElseIf CheckBoxAddall.Checked = False Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canadd"), "0")
                End If
                GridView.MoveNext()
            Next
        End If
        GridView.MoveFirst()
    End Sub
    ''' <summary>
    ''' Same walk as the open box, applied to the Canedit column.
    ''' </summary>
    Private Sub CheckBoxEditall_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxEditall.CheckedChanged
        GridView.MoveFirst()
        If CheckBoxEditall.Checked = True Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canedit"), "1")
                End If
                GridView.MoveNext()
            Next
        ElseIf CheckBoxEditall.Checked = False Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canedit"), "0")
                End If
                GridView.MoveNext()
            Next
        End If
        GridView.MoveFirst()
    End Sub
    ''' <summary>
    ''' Same walk as the open box, applied to the Candelete column.
    ''' </summary>
    Private Sub CheckBoxDeleteall_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDeleteall.CheckedChanged
        GridView.MoveFirst()
        If CheckBoxDeleteall.Checked = True Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Candelete"), "1")
                End If
                GridView.MoveNext()
            Next
        ElseIf CheckBoxDeleteall.Checked = False Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Candelete"), "0")
                End If
                GridView.MoveNext()
            Next
        End If
        GridView.MoveFirst()
    End Sub

    ''' <summary>
    ''' Same walk as the open box, applied to the Canprint column.
    ''' </summary>
    Private Sub CheckBoxPrintall_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPrintall.CheckedChanged
        GridView.MoveFirst()
        If CheckBoxPrintall.Checked = True Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canprint"), "1")
                End If
                GridView.MoveNext()
            Next
        ElseIf CheckBoxPrintall.Checked = False Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Canprint"), "0")
                End If
                GridView.MoveNext()
            Next
        End If
        GridView.MoveFirst()
    End Sub

    ''' <summary>
    ''' Same walk as the open box, applied to the Candesign column.
    ''' </summary>
    Private Sub CheckBoxDesignall_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxDesignall.CheckedChanged
        GridView.MoveFirst()
        If CheckBoxDesignall.Checked = True Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Candesign"), "1")
                End If
                GridView.MoveNext()
            Next
        ElseIf CheckBoxDesignall.Checked = False Then
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Formname")).Length > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Candesign"), "0")
                End If
                GridView.MoveNext()
            Next
        End If
        GridView.MoveFirst()
    End Sub

    ''' <summary>
    ''' Raised by the button of the Formname cell editor. The picker dialog returns a form name
    ''' through myFormParameterStrA, and ShowFormselect fills the currently focused grid row with
    ''' it.
    ''' </summary>
    Private Sub RpFormname_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpFormname.ButtonClick
        Dim NewFrm As Frm_seekpermission
        NewFrm = New Frm_seekpermission()
        NewFrm.Location = New Point(myScreenX, myScreenY)
        NewFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowFormselect(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the Formlist.ns table in memory, with the same field layout and language choice as
    ''' BtnAddAuto. It looks up the chosen name and copies its name and caption into the focused
    ''' row, then resets that row's six flags to "0".
    ''' </summary>
    Private Sub ShowFormselect(ByVal mSeekname As String)
        If mSeekname.Length = 0 Then
            Exit Sub
        End If

        Dim strFile As String = ""
        Dim myDatarow As DataRow
        Dim myDatasetActive As DataSet
        Dim myReadLine As String
        Dim myFormname As String = ""
        Dim myFormText As String = ""
        Dim mySql As String = ""
        Dim myDataview1 As DataView

        strFile = Application.StartupPath & "\Language\Formlist.ns"
        If Not File.Exists(strFile) Then Exit Sub

        Try
            mySql = ""
            myDatasetActive = New DataSet

            Using objReader As StreamReader = File.OpenText(strFile)
                mySql = "Select * From Permission Where Usercode='Blank'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                myAdapter.Fill(myDatasetActive, "Permission")

                myReadLine = objReader.ReadLine
                Do Until myReadLine Is Nothing
                    Dim myVStr As String() = Split(myReadLine, ",")
                    myFormname = Trim(myVStr(0))
                    myFormText = ""
                    If myLanguage = "TH" Then
                        myFormText = Trim(myVStr(1))

                    End If
                    If myLanguage = "EN" Then
                        myFormText = Trim(myVStr(2))
                    End If
                    If myLanguage = "OT" Then
                        myFormText = Trim(myVStr(3))
                    End If
                    myDatarow = myDatasetActive.Tables("Permission").NewRow
                    myDatarow("Formname") = myFormname
                    myDatarow("Formtext") = myFormText
                    myDatarow("Canopen") = 0
                    myDatarow("Canadd") = 0
                    myDatarow("Canedit") = 0
                    myDatarow("Candelete") = 0
                    myDatarow("Canprint") = 0
                    myDatarow("Candesign") = 0
                    myDatasetActive.Tables("Permission").Rows.Add(myDatarow)
                    myReadLine = objReader.ReadLine
                    If Trim(myReadLine).Length = 0 Then Exit Do
                Loop
                objReader.Close()
            End Using

            myDataview1 = myDatasetActive.Tables("Permission").DefaultView
            ' Single quotes are doubled for the RowFilter expression. For example, the name a'b
            ' gives the filter Formname = 'a''b'. If nothing matches, reading item 0 below throws,
            ' and the Catch reports it.
            myDataview1.RowFilter = "Formname = '" & Replace(mSeekname, "'", "''") & "'"

            GridView.SetFocusedRowCellValue(GridView.Columns("Formname"), myDataview1(0).Item("Formname"))
            GridView.SetFocusedRowCellValue(GridView.Columns("Formtext"), myDataview1(0).Item("Formtext"))
            ' Picking a form for a row clears any ticks that row had before.
            GridView.SetFocusedRowCellValue(GridView.Columns("Canopen"), "0")
            GridView.SetFocusedRowCellValue(GridView.Columns("Canadd"), "0")
            GridView.SetFocusedRowCellValue(GridView.Columns("Canedit"), "0")
            GridView.SetFocusedRowCellValue(GridView.Columns("Candelete"), "0")
            GridView.SetFocusedRowCellValue(GridView.Columns("Canprint"), "0")
            GridView.SetFocusedRowCellValue(GridView.Columns("Candesign"), "0")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Leaving the code box loads that user's permissions into the grid. Edits not yet saved are
    ''' replaced. A blank code does nothing.
    ''' </summary>
    Private Sub TxtUsercode_Leave(sender As Object, e As EventArgs) Handles TxtUsercode.Leave
        If Trim(TxtUsercode.Text).Length > 0 Then
            ShowPermission(TxtUsercode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Form-level shortcuts, active while KeyPreview is on. Enter and Down move to the next
    ''' control, and Up moves back with Shift+Tab. F2 saves, F4 clears, F9 closes and F12 passes the
    ''' title through SwitchMode. Ctrl+L opens the language editor unless myVersion is "SS", passing
    ''' this form's name through myFormParameterStrA.
    ''' </summary>
    Private Sub Frm_permission_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            AddData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim NewFrm As Frm_language
                NewFrm = New Frm_language()
                NewFrm.Location = New Point(myScreenX, myScreenY)
                NewFrm.ShowDialog()
            End If
        End If
    End Sub
    Private Sub Frm_permission_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into Tab, so the Enter character is marked handled and
        ' not passed on to the focused control.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' KeyPreview is turned off while the grid has focus, so a key is not handled both by the form
    ''' and by GridView_KeyDown. It is turned back on when the grid loses focus.
    ''' </summary>
    Private Sub GridView_GotFocus(sender As Object, e As EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' The same key map as the form handler, without Ctrl+L. This applies while the grid has focus
    ''' and KeyPreview is off.
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            AddData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
    End Sub
End Class
