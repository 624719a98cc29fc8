' Loads one accounting document into the form and sends the save button to the add or edit
' routine. ShowAccdata picks the provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and
' shares one connection in the form fields myConn, myCmd, mySqldr and myAdapter. It reads the
' Accdatahead row into the header controls, then fills the grid from Accdatadetail for the same
' Docno. mChkLoop is False while loading and becomes True only after a load that raised no error.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

#Region "Show"
    Private Sub ShowAccdata(ByVal SeekDoc As String)
        Dim resultDateset As DataSet
        Dim mSql As String
        Dim mParam As String

        ' An empty key returns at once and leaves mChkLoop unchanged.
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        ' If anything below throws, mChkLoop stays False because only the success path sets it
        ' back.
        Me.mChkLoop = False
        '-----------------------------------------------------------------------
        Select Case myDatabasetype

            ' A value other than 0, 1 or 2 creates no new objects, so the connection and command
            ' from the previous call are used.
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
        mSql = ""
        ' OleDb binds "?" by position, so the "@Docno" name added later is ignored there.
        ' SqlClient and MySQL bind it by name.
        If myDatabasetype = 0 Then
            mParam = "?"
        Else
            mParam = "@Docno"
        End If
        '----------------------------------------------------------------------------------
        Try
            '----------------------------------------------------------------------------------
            With myConn

                ' The connection string can only be set on a closed connection.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = MyStrConn
                .Open()
            End With

            '----------------------------------------------------------------------
            mSql = "Select * From Accdatahead "
            mSql = mSql & " Where Docno=" & mParam & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With


            ' Only the first matching row is read. A DBNull in any mapped column throws here and
            ' goes to the Catch.
            mySqldr.Read()
            If mySqldr.HasRows = True Then


                Me.Text = SetMode(Me.mFormtext, "Edit")


                Me.TxtDocno.Text = mySqldr("Docno")
                Me.TxtDays.DateTime = mySqldr("Days")
                Me.TxtTimes.Time = mySqldr("Times")
                Me.TxtFrmsrc.Text = mySqldr("Frmsrc")
                Me.TxtSrcdoc.Text = mySqldr("Srcdoc")
                Me.TxtRefdoc.Text = mySqldr("Refdoc")
                Me.TxtBookcode.Text = mySqldr("Bookcode")
                Me.TxtBookdes.Text = mySqldr("Bookdes")
                Me.TxtBookname.Text = mySqldr("Bookname")
                Me.TxtBookacc.Text = mySqldr("Bookacc")
                Me.TxtTotalrecvmoney.Value = mySqldr("Totalrecvmoney")
                Me.TxtTotalpaymoney.Value = mySqldr("Totalpaymoney")


                ' The reader must be closed before the adapter runs a second command on the same
                ' connection.
                mySqldr.Close()

                '------ Search Detail ------------------------------------------------------------------
                mSql = "Select * From Accdatadetail "
                mSql = mSql & " Where Docno=" & mParam & " "
                '-------------------------------------------------------------
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                resultDateset = New DataSet
                myAdapter.Fill(resultDateset, "Accdatadetail")
                ' When no header row exists, the grid keeps whatever it was showing.
                GridControl.DataSource = resultDateset.Tables("Accdatadetail")

            End If

            ' This second Close covers the no-rows path. On the found path the reader is already
            ' closed, and closing it again does nothing.
            mySqldr.Close()
            myConn.Close()

            Me.mChkLoop = True

        Catch ex As Exception
            MessageBox.Show(Me.mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub
#End Region
#Region "Save File"
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        '----------------------------------------------------------------------------------
        If Me.mCanadd = "N" And Me.mCanedit = "N" Then
            Exit Sub
        End If
        '-----------------------------------------------------------------------------------------------------------
        If ChkMode(Me.Text) = "A" Then  '------ Add
            AddData()

        Else  '------Edit
            EditData()

        End If

    End Sub
#End Region
End Class
