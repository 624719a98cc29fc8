' Deletes an Arcode record together with its Arcontract and Arcar rows in one transaction, and
' looks up a code when the code box loses focus or through a search dialog. DeleteData picks the
' provider from myModule.myDatabasetype and reuses the shared myConn, myCmd, myTr and mySqldr
' fields. It opens them from myStrConn, checks that the record exists, and then runs three deletes
' that are committed together. SetArcodeParameter rebinds the single code parameter before every
' command. The search dialog returns its choice through myModule.myFormParameterStrA, which is
' then passed to ShowArcode.
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    Private Sub DeleteData()
        Dim myStrSQL As String
        Dim mySqlAcrc As OleDb.OleDbDataReader
        Dim myAcrc As OleDb.OleDbTransaction
        Dim mySqlAcrcA As SqlClient.SqlDataReader
        Dim myAcrcA As SqlClient.SqlTransaction
        Dim mySqlAcrcB As MySql.Data.MySqlClient.MySqlDataReader
        Dim myAcrcB As MySql.Data.MySqlClient.MySqlTransaction
        Dim I As Integer
        Dim myException As Exception
        Dim myArcodeParam As String


        ' When mCandelete is "N" the method returns silently, with no message.
        If mCandelete = "N" Then
            Exit Sub
        End If

        ' A blank or whitespace-only code stops here, before any connection is opened.
        If Trim(TxtArcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OLE DB, 1 the SQL Server client and 2 the MySQL client; a new connection and
        ' command are created for each delete.
        Select Case myModule.myDatabasetype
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

        ' OLE DB binds parameters by position through "?" markers, so the "@Arcode" name set in
        ' SetArcodeParameter matters only to the named-parameter providers.
        If myModule.myDatabasetype = 0 Then
            myArcodeParam = "?"
        Else
            myArcodeParam = "@Arcode"
        End If

        myStrSQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The select and all three deletes run in this transaction, so a failure in a later
            ' delete rolls back the earlier ones.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myStrSQL = "Select * From  Arcode Where Arcode=" & myArcodeParam

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSQL
                .Connection = myConn
                .Transaction = myTr
                SetArcodeParameter(myCmd)
                mySqldr = .ExecuteReader
            End With

            ' HasRows is false when the select found nothing, for example for an unknown code, and
            ' the method leaves before any delete runs.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            myStrSQL = "Delete From Arcode "
            myStrSQL = myStrSQL & "Where Arcode=" & myArcodeParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSQL
                .Connection = myConn
                .Transaction = myTr
                SetArcodeParameter(myCmd)
                .ExecuteNonQuery()
            End With

            myStrSQL = "Delete From Arcontract "
            myStrSQL = myStrSQL & "Where Arcode=" & myArcodeParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSQL
                .Connection = myConn
                .Transaction = myTr
                SetArcodeParameter(myCmd)
                .ExecuteNonQuery()
            End With

            myStrSQL = "Delete From Arcar "
            myStrSQL = myStrSQL & "Where Arcode=" & myArcodeParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSQL
                .Connection = myConn
                .Transaction = myTr
                SetArcodeParameter(myCmd)
                .ExecuteNonQuery()
            End With

            ' The form is cleared only after the commit succeeds, so a failed delete leaves the
            ' entered code on screen.
            myTr.Commit()
            myConn.Close()
            ClearText()
        Catch myException
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try because it can throw after a connection failure; its error
            ' is dropped, so the first message is the one the user sees.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The connection is closed on every path, including the early return for a missing
            ' record.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The command is taken as Object because myCmd may be any of three provider types, and
    ''' IDbCommand lets one routine serve them all. Parameters are cleared first because the same
    ''' command is reused for the select and the three deletes, so it always carries exactly one
    ''' parameter.
    ''' </summary>
    Private Sub SetArcodeParameter(ByVal cmd As Object)
        Dim myDbCmd As IDbCommand = CType(cmd, IDbCommand)
        Dim myParam As IDbDataParameter = myDbCmd.CreateParameter()
        myDbCmd.Parameters.Clear()
        myParam.ParameterName = "@Arcode"
        myParam.Value = TxtArcode.Text
        myDbCmd.Parameters.Add(myParam)
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub TxtArcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        ' Unlike DeleteData, this check does not trim, so a code made only of spaces still reaches
        ' ShowArcode.
        If TxtArcode.Text.Length > 0 Then ShowArcode(TxtArcode.Text)
    End Sub

    Public Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myForm As New Frm_seekarcode
        myForm.Location = New Point(myModule.myScreenX, myModule.myScreenY)

        ' ShowDialog blocks until the search form closes.
        myForm.ShowDialog(Me) ' 開啟搜尋 form
        myForm.Dispose()

        ' A blank or whitespace-only value skips ShowArcode and leaves the form as it was.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then ShowArcode(myModule.myFormParameterStrA)

    End Sub
End Class
