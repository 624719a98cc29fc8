' Cancels a payment document and looks one up for display on the payment form. DeleteData picks
' the provider classes from myDatabasetype and opens a fresh connection. Inside one transaction it
' checks that the document exists, marks the Payhead rows and the linked Accdatahead rows as
' cancelled, and writes a log entry. The helpers below share the form-level myCmd, so each
' statement rebuilds its parameter list before it runs. The seek button and leaving the document
' box both pass a document number to ShowPay.
Imports System.Data.SqlClient
Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Function DocnoParameter() As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@Docno"
    End Function

    ''' <summary>
    ''' The parameters are cleared first so the shared command can be reused for each statement.
    ''' Each query here has exactly one placeholder, so a positional OleDb command still binds
    ''' correctly.
    ''' </summary>
    Private Sub AddDocnoParameter(ByVal mDocno As String)
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = "@Docno"
        myParam.Value = mDocno
        myCmd.Parameters.Clear()
        myCmd.Parameters.Add(myParam)
    End Sub

    ''' <summary>
    ''' No rows are removed. The document is only flagged with status 'C'. The method stops without
    ''' a message when mCandelete is "N", and warns when the document box is blank.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then
            Exit Sub
        End If
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' For any other myDatabasetype value no new objects are created, so whatever myConn and
        ' myCmd held before is reused.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand()
        End Select


        Dim mSql As String = ""
        Try

            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to change on an open connection.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With


            ' The existence check, both updates and the log entry all share this transaction, so
            ' they commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * " &
                  "From  Payhead " &
                  "Where Docno=" & DocnoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                Call AddDocnoParameter(TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With

            ' Only HasRows matters here. The reader must be closed before the next command runs on
            ' the same connection.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()


            mSql = "Update Payhead Set Billingstatus='C'  " 'Cancel
            mSql = mSql & " " &
                            "Where Docno =" & DocnoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                Call AddDocnoParameter(TxtDocno.Text)
                .ExecuteNonQuery()

            End With


            ' All accounting rows whose Refdoc equals the document number are cancelled. If no
            ' rows match, that is not treated as an error.
            mSql = "Update Accdatahead Set "
            mSql = mSql & "Accstatus='C' " 'Cancel
            mSql = mSql & " " &
                           "Where Refdoc=" & DocnoParameter() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                Call AddDocnoParameter(TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The log helpers take provider-specific types, so the shared objects are cast to
            ' match. "D" is passed as the action code.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), CType(myTr, MySql.Data.MySqlClient.MySqlTransaction))
            End Select

            ' ClearText runs only after a successful commit, so the form keeps the document if
            ' anything fails.
            myTr.Commit()
            myConn.Close()
            Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Any error from the rollback is swallowed, so the message above is the only one
            ' shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including the early exit for a missing document.
            myConn.Close()
        End Try


    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Text made only of spaces still counts as input and is passed to ShowPay.
        If TxtDocno.Text.Length > 0 Then
            Call ShowPay(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myF As New Frm_seekpay
        myF.Location = New System.Drawing.Point(myScreenX, myScreenY)
        myF.ShowDialog(Me)
        myF.Dispose()

        ' Frm_seekpay hands back its selection through the shared myFormParameterStrA, and a blank
        ' value means nothing was chosen.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowPay(myFormParameterStrA)
        End If
    End Sub

End Class
