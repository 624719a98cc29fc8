' Checks the user's rights on this form against the Permission table, maps keyboard shortcuts to
' the form's actions, resets the form to a blank Add-mode document, and routes saving to add or
' edit. The rights that CleckPermission reads into mCanadd, mCanedit and the other m-flags are
' what SaveData later checks, so they only take effect once CleckPermission has run. ClearText
' calls SetTemp to rebuild the detail grid. All database work shares the myConn, myCmd, myAdapter
' and mySqldr objects, and myDatabasetype chooses the provider: 0 OleDb, 1 SqlClient, 2 MySql.
Imports MySql.Data.MySqlClient


Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates a connection and command for the provider chosen by myDatabasetype; for any value
    ''' other than 0, 1 or 2 the objects from an earlier call are reused as they are.
    ''' </summary>
    Private Sub CleckPermission()
        'กำหนดตัวแปร Connection 

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2 'MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select


        Dim mSqlStr, mFormname As String
        Dim mUserParam, mFormParam As String
        mSqlStr = ""
        mFormname = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            Else
                mUserParam = "@Usercode"
                mFormParam = "@Formname"
            End If

            'ตรวจสอบสิทธิของผู้ใช้ โดยการดึงข้อมูลใน Table Permission โดยดูจากรหัสผู้ใช้และชื่อ Form
            mSqlStr = "Select * From Permission Where Usercode=" & mUserParam & " "
            ' For SqlClient or MySql the text becomes "Select * From Permission Where
            ' Usercode=@Usercode And Formname=@Formname".
            mSqlStr = mSqlStr & "And Formname=" & mFormParam

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                ' myCmd is shared, so parameters left over from an earlier query are removed
                ' before these two are added.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is used; when there is no row, the flags keep their
            ' previous values and no button is disabled.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                'ตรวจสอบสิทธิในการ Add , Edit, Delete , Print , Design
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save is disabled only when both adding and editing are denied, which is the same
                ' test SaveData uses to exit.
                If mCanadd = "N" And mCanedit = "N" Then 'ไม่มีสิทธิ์เพิ่มหรือแก้ไข
                    ToolStripSave.Enabled = False
                End If

                If mCandelete = "N" Then ' ไม่มีสิทธิ์ลบ
                    ToolStripDel.Enabled = False
                End If

                If mCanprint = "N" Then ' ไม่มีสิทธิ์พิมพ์
                    ToolStripPrint.Enabled = False
                End If

                If mCanopen = "N" Then 'ไม่มีสิทธิ์เรียกดู
                    myConn.Close()
                    Me.Close()
                End If
            End If

            myConn.Close()

        Catch ex As Exception
            ' Errors are shown but not rethrown, so the form stays open with whatever permission
            ' flags were already set.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close() '5/7/57 
        End Try

    End Sub

    ''' <summary>
    ''' Enter and Down move to the next control by sending Tab, and Up moves back with Shift+Tab.
    ''' F2–F6 save, delete, clear, print ("P") and call PrintData with "D", F9 closes the form, and
    ''' F12 toggles the mode text in the caption.
    ''' </summary>
    Private Sub Frm_calccardedit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2 goes through SaveData, so the add/edit permission check also applies to the
            ' keyboard shortcut.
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
            Me.Text = SwitchMode((Me.Text))
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                Frm.Location = New System.Drawing.Point(129, 101)
                Frm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Frm_calccardedit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled in KeyPress, after KeyDown has already turned it into a Tab, so
        ' the control does not also process it as a character.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the caption into Add mode from mFormtext, blanks the header fields and totals, rebuilds
    ''' the grid, and sets the default tax type, tax rate, month and year.
    ''' </summary>
    Private Sub ClearText()

        Me.Text = SetMode(mFormtext, "Add")
        BtnPayitem.Enabled = True

        mChkdoc = False
        TxtDocno.Text = ""
        TxtDays.DateTime = DateTime.Now
        TxtTimes.Time = Timenow()
        TxtDateline.DateTime = DateTime.Now

        TxtRoomcode.Text = "" 'Add 06/02/2021 
        TxtRoomcode.Text = "" 'Add 05/07/2011
        TxtRoomname.Text = ""
        TxtArcarddoc.Text = "" 'Add 24/04/2010
        TxtDoctitle.Text = ""
        TxtDocname.Text = ""
        TxtDocaddr1.Text = ""
        TxtDocaddr2.Text = ""
        TxtDoctel.Text = ""
        TxtDocfax.Text = ""
        TxtDocemail.Text = ""
        TxtDocidcard.Text = ""
        TxtDocbranchcode.Text = ""


        TxtTaxrate.Value = 0 ' 18/02/2010
        TxtComments.Text = "" ' 18/02/2010

        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtTotalreducepercent.Value = 0
        TxtTotalreducemoney.Value = 0
        TxtTotalamount.Value = 0
        TxtTotalall.Value = 0
        LbRemaininsure.Text = "0.00"
        LbRemainreserve.Text = "0.00"
        LbRemaindeposit.Text = "0.00"


        Call SetTemp()

        ' mySetTax values "1", "2" and "3" select items 0, 1 and 2; any other value leaves the
        ' current selection unchanged.
        If mySetTax = "1" Then
            ComboTaxtype.SelectedIndex = 0
        ElseIf mySetTax = "2" Then
            ComboTaxtype.SelectedIndex = 1
        ElseIf mySetTax = "3" Then
            ComboTaxtype.SelectedIndex = 2
        End If

        TxtTaxrate.Value = myTaxrate

        '-------------------------------------------------------------------------------------------

        Dim mYear As Integer

        ' Month returns 1–12 and the combo index is 0-based, so March gives index 2.
        ComboMonth.SelectedIndex = Month(System.DateTime.Now) - 1
        mYear = System.DateTime.Now.Year
        TxtYear.Text = mYear

        If myLanguage = "TH" Then
            ' Thai display uses the Buddhist-era year, for example 2024 + 543 = 2567; a year of
            ' 2500 or above is treated as already converted and left as it is.
            If mYear < 2500 Then
                TxtYear.Text = mYear + 543
            End If

        End If


        mChkrunTempdoc = "N"
        mChkrundoc = "N"

        TxtDocno.Focus()

    End Sub

    ''' <summary>
    ''' Binds an empty Calccarddetail table to the grid and fills it with 13 blank detail lines.
    ''' </summary>
    Private Sub SetTemp()

        ' mChkLoop stays False while the rows are built and is set back to True in Finally, even
        ' if the load fails.
        mChkLoop = False

        Dim mSqlStr As String = ""
        Dim mDs As DataSet

        Dim Index As Integer


        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection

            Case 1
                myConn = New SqlClient.SqlConnection

            Case 2 'MySql
                myConn = New MySqlConnection

        End Select

        mSqlStr = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The Docno filter is meant to match no rows, so Fill returns only the column
            ' structure that the grid and the column lookups below depend on.
            mSqlStr = "Select * From Calccarddetail Where Docno='XXXXBLANKXXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mSqlStr, myConn)
                    End With

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mSqlStr, myConn)
                    End With

                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSqlStr, myConn)
                    End With
            End Select

            mDs = New DataSet
            With myAdapter
                .Fill(mDs, "Calccarddetail")
            End With

            GridControl.DataSource = mDs.Tables("Calccarddetail")

            ' Each pass opens a new row and sets its defaults: blank text, zero amounts and
            ' Taxcalc "Y". The second AddNewRow ends the edit of that row, and the extra new row
            ' it opens is deleted, so each pass leaves one filled row and the loop leaves 13.
            For Index = 1 To 13
                GridView.AddNewRow()

                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Taxcalc"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Meterbeginno"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Meterendno"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Priceamount"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Moneytrade"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Moneytax"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0)

                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)

            Next

            ' Puts focus back on the first blank line so entry starts at the top.
            GridView.MoveFirst()

            myConn.Close()


        Catch ex As Exception
            ' The message is shown without rethrowing, and Finally still closes the connection and
            ' restores mChkLoop.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            mChkLoop = True
            myConn.Close()

        End Try

    End Sub


    ''' <summary>
    ''' The toolbar button and the F2 key share SaveData, so both go through the same permission
    ''' check.
    ''' </summary>
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Exits when both adding and editing are denied. Otherwise a caption whose ChkMode is "A", as
    ''' ClearText sets it, creates a new record, and any other mode edits the existing one.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

End Class
