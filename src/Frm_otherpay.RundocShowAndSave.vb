' Handles the grid's keyboard shortcuts, proposes the next document number, loads a saved record
' and its detail lines into the form, and routes a save to adding or editing. Each database
' routine rebuilds the shared myConn and myCmd fields for the provider picked by myDatabasetype (0
' OleDb, 1 SqlClient, 2 MySql). ShowOtherpay runs from the seek dialog through myFormParameterStrA
' or when focus leaves TxtDocno. The caption is the mode store: Rundoc's button and ShowOtherpay
' write it through SetMode, and SaveData reads it back through ChkMode to choose AddData or
' EditData.
Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Down sends Tab then Shift+Tab and Up sends the reverse, so focus steps away and comes back
    ''' to where it started. F2 to F6 call save, delete, clear and the two print modes, F9 closes
    ''' and F12 swaps the caption through SwitchMode.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            Call PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim vForm As New Frm_language
                vForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                vForm.ShowDialog()
            End If
        End If
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The caption goes to Add first, so a later SaveData calls AddData even if a record was
        ' loaded before.
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub

    Private Sub Rundoc()
        ' A myRunDoc of "N" turns automatic numbering off and leaves TxtDocno as typed.
        If myRunDoc = "N" Then
            Exit Sub
        End If

        ' A myDatabasetype outside 0 to 2 leaves myConn and myCmd as the previous call left them.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim vSQLcmd As String = ""
        Try
            With myConn
                ' ADO.NET does not allow ConnectionString to change on an open connection, so an
                ' open one is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            vSQLcmd = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQLcmd
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first row of Docno is used; if the table is empty, Read and HasRows are
            ' both false and TxtDocno is not touched.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The number is the trimmed prefix plus RunDigit of the stored counter plus one,
                ' so a counter of 41 appends RunDigit(42). The counter is only read here, so
                ' repeated clicks propose the same number.
                TxtDocno.Text = Trim(mySqldr.Item("Otherpaydocref")) & RunDigit(mySqldr.Item("Otherpaydocrun") + 1)
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim vNForm As New Frm_seekotherpay
        vNForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        vNForm.ShowDialog(Me)

        ' A blank or all-space value after the dialog closes loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowOtherpay(myFormParameterStrA)
        End If
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' The lookup runs each time focus leaves a non-empty box, so an unknown number just leaves
        ' the form unchanged.
        If TxtDocno.Text.Length > 0 Then
            Call ShowOtherpay(TxtDocno.Text)
        End If
    End Sub

    Private Sub ShowOtherpay(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If

        ' mChkLoop stays False if loading throws, and becomes True after the query finishes,
        ' whether or not a row was found.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim vSQLcmd As String = ""
        Dim vParam As String = "@Docno"
        ' OleDb binds parameters by position with "?", so the "@Docno" name added below only
        ' matters to SqlClient and MySql.
        If myDatabasetype = 0 Then vParam = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            vSQLcmd = "Select * From Otherpayhead Where Docno=" & vParam & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vSQLcmd
                .Connection = myConn
                ' myCmd is new on each call, so it carries only this one parameter.
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            ' With no matching header the fields, grid and caption keep their current values.
            If mySqldr.HasRows = True Then
                Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                ' Payitem is read as a year in characters 1 to 4 and a month in characters 6 and
                ' 7, so "xxxx-03" selects month index 2, the item "03".
                ComboMonth.SelectedIndex = CInt(Mid(mySqldr.Item("Payitem"), 6, 2)) - 1
                TxtYear.Text = Mid(mySqldr.Item("Payitem"), 1, 4)
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocwebsite.Text = mySqldr.Item("Docwebsite")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' The tax type counts from 1 and the combo index from 0, so a stored 2 selects index 1.
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")

                TxtTotaltrade.Value = mySqldr.Item("Totaltrade")
                TxtTotaltax.Value = mySqldr.Item("Totaltax")
                TxtTotalamount.Value = mySqldr.Item("Totalamount")

                TxtComments.Text = mySqldr.Item("Comments")

                ' The reader is closed before the adapter reuses myConn, since the connection
                ' cannot run a second command while a reader is still open on it.
                mySqldr.Close()

                'Show grid
                vSQLcmd = "Select * From Otherpaydetail Where Docno=" & vParam & " "
                vSQLcmd += " Order by Items,Acccode "

                ' The adapter needs its own command of the same provider and its own copy of the
                ' parameter.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(vSQLcmd, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                    Case 1
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(vSQLcmd, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(vSQLcmd, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                End Select
                Dim myDset As New DataSet
                myAdapter.Fill(myDset, "Otherpaydetail")
                ' Binding to a new DataSet replaces whatever lines the grid showed before.
                GridControl.DataSource = myDset.Tables("Otherpaydetail")
            End If
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub SaveData()
        ' Saving stops only when both rights are "N"; any other combination goes on to the mode
        ' check.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' A caption that ChkMode reads as "A" adds a record; every other mode edits one.
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub
End Class
