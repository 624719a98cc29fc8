' Controls an accounting-entry form: it checks the user's permissions, maps shortcut keys, resets
' the form for a new entry and loads an existing document. CleckPermission, SetTemp and
' ShowAccdata share the connection, command, reader and adapter fields, which are rebuilt for the
' provider chosen by myDatabasetype (0 Access, 1 SQL Server, 2 MySQL). ClearText puts the form in
' Add mode and then calls SetTemp, which rebinds the grid to an empty detail table and fills it
' with blank rows. A document is loaded when a number is typed into TxtDocno or when one is picked
' in the search dialog, which returns its choice through myFormParameterStrA.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls


Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the Permission row for the current user code and this form's Name. Each flag is
    ''' upper-cased, and a value of "N" disables the matching toolbar button or closes the form.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 'access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'sql 
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'mysql 
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySqlstr As String = ""
        Dim myformname As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySqlstr = "Select * From Permission Where Usercode=@Usercode "
            mySqlstr &= "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                ' If() replaces a Nothing user code with an empty string, so the parameter always
                ' has a value.
                .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
                .Parameters.AddWithValue("@Formname", myformname)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read. When no row exists the flags keep their
            ' previous values and no button is changed.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled if either adding or editing is allowed. For example, Canadd
                ' "Y" with Canedit "N" leaves it enabled.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke queues Close on the message loop, so the form closes after the
                ' current call returns rather than in the middle of it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                If mCanopen = "N" Then myConn.Close()                       'conn อยู่ใน Module ใช้ของผมเลยไม่ต้องแยก sqlconn oleconn
            End If
            myConn.Close()                      'conn อยู่ใน Module ใช้ของผมเลยไม่ต้องแยก sqlconn oleconn
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab. The function keys
    ''' call the same actions as the toolbar: PrintData receives "P" for F5 and "D" for F6.
    ''' </summary>
    Private Sub Frm_accdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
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
            Text = SwitchMode(Text)
        ElseIf e.Control = True And e.KeyCode = Keys.L Then
            ' The form name is handed to Frm_language through the shared myFormParameterStrA field
            ' before the dialog opens.
            If myVersion <> "SS" Then              'รุ่น Single ไม่มีให้ Change language
                myFormParameterStrA = Me.Name
                With New Frm_language
                    .Location = New System.Drawing.Point(myScreenX, myScreenY)
                    .ShowDialog()
                End With
            End If
        End If
    End Sub

    Private Sub Frm_accdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is already turned into a Tab in KeyDown, so marking the character handled stops it
        ' from being processed a second time.
        If e.KeyChar = Chr(13) Then e.Handled = True                            'Chr(13) เท่ากับ Enter ถ้ากด enter ให้ข้าม
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        ' Steps run in this order: the caption switches to Add mode, the header fields are reset,
        ' SetTemp rebuilds the grid, and focus returns to the document number.
        Text = SetMode(mFormtext, "Add")                                        'ใช้วิธีส่งให้ function ไปทำ ส่งข้อความไปรอ ให้เป็น Add new Mode ในฟังก์ชั่น
        mChkrundoc = "N"
        TxtDocno.Text = ""
        TxtDays.DateTime = DateTime.Now
        TxtTimes.Time = Timenow()
        TxtFrmsrc.Text = Me.Name
        TxtSrcdoc.Text = ShowFormText(Me.Text)
        TxtRefdoc.Text = ""
        TxtBookcode.Text = ""
        TxtBookdes.Text = ""
        TxtBookname.Text = ""
        TxtBookacc.Text = ""
        TxtTotalrecvmoney.Value = 0
        TxtTotalpaymoney.Value = 0
        SetTemp()
        TxtDocno.Focus()
    End Sub

    ''' <summary>
    ''' mChkLoop stays False while rows are being generated and is set back to True in Finally, even
    ''' when the fill fails.
    ''' </summary>
    Private Sub SetTemp()                                               'Add row parameter when add form
        Dim mySql As String = ""
        mChkLoop = False

        Select Case myDatabasetype
            Case 0 'access
                myConn = New OleDb.OleDbConnection
            Case 1 'sql
                myConn = New SqlClient.SqlConnection
            Case 2 'mysql 
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myds As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The literal document number matches no stored document, so Fill returns the
            ' Accdatadetail columns with zero rows and acts as an empty template for binding.
            mySql = "Select * From Accdatadetail Where Docno='XXXXBLANKXXXXX' "

            Select Case myDatabasetype
                Case 0 'access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 'sql 
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 'mysql 
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            myds = New DataSet
            myAdapter.Fill(myds, "Accdatadetail")
            GridControl.DataSource = myds.Tables("Accdatadetail")


            ' Each of the 18 passes opens a new row and sets the text columns to "" and both
            ' amounts to 0.
            For i As Integer = 1 To 18
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Accdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Acctype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Recvmoney"), 0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0)

                ' Starting another new row commits the one just filled, and deleting the focused
                ' new row discards the extra one. Each pass therefore leaves exactly one committed
                ' blank row.
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)

            Next i

            ' Focus returns to the first of the 18 blank rows.
            GridView.MoveFirst()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' A number made only of spaces is ignored. Otherwise the untrimmed text is passed to
        ' ShowAccdata.
        If Trim(TxtDocno.Text).Length > 0 Then ShowAccdata(TxtDocno.Text)
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' The dialog is modal, so myFormParameterStrA is read only after the user closes it. A
        ' blank value means nothing was chosen and no document is loaded.
        With New Frm_seekaccdata
            .Location = New System.Drawing.Point(myScreenX, myScreenY)
            .ShowDialog(Me)
        End With
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowAccdata(myFormParameterStrA)
        End If

    End Sub


End Class
