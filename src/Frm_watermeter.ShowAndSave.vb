' Loads one water meter record, keyed by pay item, into this form and sends the Save button to an
' add or an edit path. ShowWater opens a connection for the provider picked by myDatabasetype,
' reads the header row and, when found, fills the fields, loads the detail rows into the grid and
' sets each row's water type from its card. The caption it writes through SetMode tells SaveData
' which path to take, so ShowWater must run before saving.
Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    Private Sub ShowWater(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub
        Dim mySelectQuery As String
        Dim myParam As String
        ' mChkLoop stays False while loading and becomes True only after a load that raises no
        ' error.
        mChkLoop = False
        ' 0 is OleDb, 1 is SqlClient and 2 is MySql; the same codes pick the adapter type further
        ' down.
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
        ' OleDb binds "?" by position, so the "@Param" name passed to AddWithValue only matters
        ' for the named providers.
        If myDatabasetype = 0 Then myParam = "?" Else myParam = "@Param"
        mySelectQuery = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySelectQuery = "Select * From Watermeterhead " & _
                            "Where Payitem=" & myParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySelectQuery
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Param", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching header row is read.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDays.DateTime = mySqldr("Days")
                TxtPersoncode.Text = mySqldr("Personcode")
                TxtPersontitle.Text = mySqldr("Persontitle")
                TxtPersonname.Text = mySqldr("Personname")
                TxtComments.Text = mySqldr("Comments")
                ' The reader is closed before the adapter and the per-row commands reuse the same
                ' connection.
                mySqldr.Close()
                ' Waterrate is aliased as Watertype so the table has a Watertype column; a row
                ' whose card lookup finds nothing keeps its Waterrate value.
                mySelectQuery = "Select Watermeterdetail.*,Waterrate As Watertype " & _
                                "From Watermeterdetail " & _
                                "Where Payitem=" & myParam & " Order By Roomcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySelectQuery, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySelectQuery, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySelectQuery, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Param", SeekDoc)
                Dim myDs As DataSet = New DataSet
                myAdapter.Fill(myDs, "Watermeterdetail")
                ' One extra query runs per detail row, so 10 rows cost 10 lookups.
                For Id As Integer = 0 To myDs.Tables("Watermeterdetail").Rows.Count - 1
                    mySelectQuery = "Select Watertype From Arcardhead " & _
                                    "Where Arcarddoc = " & myParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySelectQuery
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Param", myDs.Tables("Watermeterdetail").Rows(Id)("Arcarddoc"))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDs.Tables("Watermeterdetail").Rows(Id)("Watertype") = mySqldr("Watertype")
                    End If
                    mySqldr.Close()
                Next
                GridControl.DataSource = myDs.Tables("Watermeterdetail")
            Else
                Me.Text = SetMode(mFormtext, "Add")
            End If
            ' In the Add branch this closes the reader still open from the header query.
            mySqldr.Close()
            SetGrid()
            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Returns only when both the add and the edit flags are "N".
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' ChkMode reads the mode that ShowWater wrote into the caption; "A" means the pay item was
        ' not found.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub
End Class
