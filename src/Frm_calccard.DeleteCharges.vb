' Changes the open calculation-card heads of the chosen year-month pay item inside one
' transaction, on OLE DB, SQL Server or MySQL. DeleteData loads each head with status 'N' and
' reads the first matching Arcarddetail row. If that row has a non-empty Paydoc, the head is left
' alone. Otherwise the head is set to 'C' and its detail rows are deleted. A log entry is written
' in the same transaction before commit, so any failure rolls everything back.
Imports System.Data
Imports System.Data.Odbc

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form


    Private Sub DeleteData()

        Dim i As Integer
        Dim Ds As DataSet
        Dim strSql As String = ""
        Dim blnNotFound As Boolean
        ' Without delete permission the method returns silently, before any prompt.
        If mCandelete = "N" Then
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL; any other value leaves the previous objects
        ' in place.
        Select Case myDatabaseType
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' OLE DB binds "?" markers by position, so parameters must be added in the order they
        ' appear in the SQL; the other providers bind by name.
        Dim strPayitemPrm As String = If(myDatabaseType = 0, "?", "@Payitem")
        Dim strArcarddocPrm As String = If(myDatabaseType = 0, "?", "@Arcarddoc")
        Dim strDocnoPrm As String = If(myDatabaseType = 0, "?", "@Docno")
        Try
            With myConn
                ' The connection string cannot be changed while the connection is open, so it is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below is given myTr, because a command on a connection with an active
            ' transaction must be enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            strSql = "Select * From  Calccardhead "
            strSql = strSql & " Where Payitem=" & strPayitemPrm & " "
            strSql = strSql & " And Calccardstatus='N' "
            Select Case myDatabaseType
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand() = New OleDbCommand(strSql, myConn, myTr)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand() = New SqlClient.SqlCommand(strSql, myConn, myTr)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand() = New MySqlCommand(strSql, myConn, myTr)
            End Select
            ' The pay item key is the year text, a hyphen, then the first two characters of the
            ' month text; a month text starting "03" gives a key ending in "-03".
            myAdapter.SelectCommand.Parameters.AddWithValue(strPayitemPrm, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            Ds = New DataSet
            myAdapter.Fill(Ds, "Calccardhead")
            ' blnNotFound is reset for each head, and it becomes True when a paid detail row is
            ' found.
            For i = 0 To Ds.Tables("Calccardhead").Rows.Count - 1
                blnNotFound = False
                strSql = "Select * From Arcarddetail "
                strSql = strSql & " Where Payitem=" & strPayitemPrm & " "
                strSql = strSql & " And Arcarddoc=" & strArcarddocPrm & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Transaction = myTr
                    ' myCmd is reused on every pass, so old parameters are cleared before new ones
                    ' are added.
                    .Parameters.Clear()
                    .Parameters.AddWithValue(strPayitemPrm, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                    .Parameters.AddWithValue(strArcarddocPrm, Ds.Tables("Calccardhead").Rows(i).Item("Arcarddoc"))
                    mySqldr = .ExecuteReader
                End With

                ' Only the first detail row is checked; with no rows, HasRows is False and the
                ' head is processed.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Paydoc")) = False Then
                        If mySqldr.Item("Paydoc") <> "" Then
                            blnNotFound = True
                        End If
                    End If

                End If
                ' The reader must be closed before the same connection can run the update and
                ' delete.
                mySqldr.Close()
                If blnNotFound = False Then
                    strSql = "Update Calccardhead Set Calccardstatus='C'  "
                    strSql = strSql & " Where Docno =" & strDocnoPrm & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue(strDocnoPrm, Ds.Tables("Calccardhead").Rows(i).Item("Docno"))
                        .ExecuteNonQuery()
                    End With

                    ' The detail rows are deleted by Calccarddoc, not by the Arcarddoc used in the
                    ' check above.
                    strSql = "Delete From Arcarddetail "
                    strSql = strSql & " Where Calccarddoc=" & strDocnoPrm & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue(strDocnoPrm, Ds.Tables("Calccardhead").Rows(i).Item("Docno"))
                        .ExecuteNonQuery()
                    End With
                End If

            Next
            ' The parameters are cleared so the log routine gets an empty shared command.
            myCmd.Parameters.Clear()

            ' The log entry records action "D" with the pay item key, using the same transaction,
            ' so it commits or rolls back with the changes.
            Select Case myDatabaseType
                Case 0
                    SaveLogAccess(Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", myConn, myCmd, myTr)
            End Select
            ' Commit and ClearText run only after every head and the log have succeeded.
            myTr.Commit()
            myConn.Close()
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Errors from rollback are swallowed so the message already shown reflects the
            ' original failure.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The connection is closed on both the success and failure paths; closing an already
            ' closed connection does no harm.
            myConn.Close()
        End Try
    End Sub
End Class
