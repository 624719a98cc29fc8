' Cancels an "other" billing document and looks one up by number. DeleteData checks the form flags
' and asks for confirmation. It then opens a connection for the configured database type and, in
' one transaction, checks that the document is open, marks its billing header and linked
' accounting headers with status 'C', writes a "D" log entry, commits and clears the form.
' Documents are loaded through ShowBilling, either when the document number box loses focus or
' from the value myFormParameterStrA holds after the seek dialog closes.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    Private Sub DeleteData()
        Dim mySql As String
        ' Nothing happens while mStatus is "C" or while mCandelete is "N".
        If mStatus = "C" Then
            Exit Sub
        End If
        If mCandelete = "N" Then
            Exit Sub
        End If
        ' A blank or whitespace-only document number only shows a warning.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        ' The connection and command types must match myDatabasetype, because the same myConn and
        ' myCmd fields serve all three providers.
        Select Case myDatabasetype
            Case 0  '0 = Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1  '1 = SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2  '2 = MySQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mySql = ""
        Try
            With myConn
                ' Closing first lets a connection object that is still open take the new
                ' connection string.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The check, both updates and the log entry share this ReadCommitted transaction, so
            ' they are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Only documents with Billingstatus 'N' and Refdoctype '2' qualify, so an already
            ' cancelled document or one of another type is reported as not found.
            mySql = "Select * From  Billinghead Where Docno=@Docno  And Billingstatus='N' "
            mySql = mySql & " And Refdoctype = '2' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Leaving here skips the commit, so nothing has been written; the Finally block
                ' still runs.
                mySqldr.Close() : myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If
            ' The row is kept and only its status changes to 'C'; this update filters on Docno
            ' alone and relies on the check above.
            mySql = "Update Billinghead Set Billingstatus='C'  "
            mySql = mySql & " Where Docno =@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Accounting headers whose Refdoc equals the document number are cancelled in the same
            ' step.
            mySql = "Update Accdatahead Set "
            mySql = mySql & "Accstatus='C' "
            mySql = mySql & " Where Refdoc=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", Me.TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            '---------------------------------------
            Select Case myDatabasetype
                Case 0  '0 = Access
                    SaveLogAccess(Text, Name, Me.TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1  '1 = SQL Server
                    SaveLogSQLServer(Text, Name, Me.TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2  '2 = MySQL
                    SaveLogMySQL(Text, Name, Me.TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            '---------------------------------------
            myTr.Commit()
            myConn.Close()
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback errors are ignored, for example when the failure came before the
            ' transaction could start.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including the early exit for a missing document.
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub TxtDocno_Leave(sender As Object, e As System.EventArgs) Handles TxtDocno.Leave
        If Trim(TxtDocno.Text).Length > 0 Then
            ' Loads the typed document as soon as focus leaves the box, skipping blank input.
            ShowBilling(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        Dim myfrm As Frm_seekbillingother = New Frm_seekbillingother
        myfrm.Location = New Point(129, 101)
        myfrm.ShowDialog(Me)
        ' The seek dialog is expected to leave the chosen number in myFormParameterStrA; a blank
        ' value loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowBilling(myFormParameterStrA)
        End If
    End Sub

End Class
