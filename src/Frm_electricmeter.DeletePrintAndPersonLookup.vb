' Deletes, previews or designs the electric meter records for one billing period, and looks up a
' person code. The toolbar handlers call DeleteData or PrintData. Each opens a fresh connection of
' the provider chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql) and binds the period key
' through PayitemMarker and SetPayitemParameter. Each then writes an audit entry inside a
' transaction. The form-level fields myConn, myCmd, myTr, myAdapter and mySqldr are shared across
' these methods, so each method reassigns them before use. Leaving TxtPersoncode or closing the
' search dialog passes a code to ShowPersoncode.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Function PayitemMarker() As String
        If myDatabasetype = 0 Then Return "?"
        Return "@Payitem"
    End Function

    ''' <summary>
    ''' Parameters are cleared first because the same command object is reused for several
    ''' statements, and leftover parameters would pile up. The value is the year text, a hyphen and
    ''' the first two characters of the month text, so month text "03 March" gives a suffix of
    ''' "-03".
    ''' </summary>
    Private Sub SetPayitemParameter(ByVal cmd As System.Data.Common.DbCommand)
        cmd.Parameters.Clear()
        Dim prm As System.Data.Common.DbParameter = cmd.CreateParameter()
        prm.ParameterName = "@Payitem"
        prm.Value = TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)
        cmd.Parameters.Add(prm)
    End Sub

    ''' <summary>
    ''' Runs permission and input checks, asks for confirmation, confirms the period exists, then
    ''' removes its head, detail and Arcardelectric rows and logs the deletion in one transaction.
    ''' </summary>
    Private Sub DeleteData()
        ' A delete permission of "N" exits silently, with no message.
        If mCandelete = "N" Then Exit Sub
        ' Mid of an empty month text yields an empty string, so this test catches a month that was
        ' never selected.
        If Mid$(ComboMonth.Text, 1, 2).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If TxtYear.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Select Case myDatabasetype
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

        Dim mySql As String = ""

        Try

            With myConn
                ' Closes a connection left open by earlier use, because ConnectionString cannot be
                ' changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySql = "Select * From Electricmeterhead Where Payitem=" & PayitemMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetPayitemParameter(myCmd)
                mySqldr = .ExecuteReader
            End With

            ' HasRows reports whether the query returned anything. When nothing matches, the
            ' reader and connection are closed before exiting, so no transaction is ever started.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before the same connection can run the delete commands.
            mySqldr.Close()

            ' One transaction covers all three deletes and the log entry, so they commit together
            ' or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySql = "Delete From Electricmeterhead "
            mySql = mySql & "Where Payitem=" & PayitemMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetPayitemParameter(myCmd)
                .ExecuteNonQuery()

            End With

            ' Detail rows are removed with the same key and transaction as the head row.
            mySql = "Delete From Electricmeterdetail "
            mySql = mySql & "Where Payitem=" & PayitemMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetPayitemParameter(myCmd)
                .ExecuteNonQuery()

            End With

            mySql = "Delete From Arcardelectric "
            mySql = mySql & "Where Payitem=" & PayitemMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                SetPayitemParameter(myCmd)
                .ExecuteNonQuery()

            End With

            ' The log entry with action "D" runs on the same connection, command and transaction,
            ' so it only persists if the deletes commit. The casts assume the objects were created
            ' for the same myDatabasetype.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", DirectCast(myConn, OleDbConnection), DirectCast(myCmd, OleDbCommand), DirectCast(myTr, OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", DirectCast(myConn, SqlConnection), DirectCast(myCmd, SqlCommand), DirectCast(myTr, SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", DirectCast(myConn, MySqlConnection), DirectCast(myCmd, MySqlCommand), DirectCast(myTr, MySqlTransaction))
            End Select

            myTr.Commit()

            myConn.Close()

            ' The form is cleared and mChkrundoc is reset only after a successful commit.
            ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try because the failure may happen before BeginTransaction or
            ' after Commit. In those cases rolling back would throw, and that error is swallowed
            ' so the original message stands.
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally

            ' This also runs on the not-found exit inside the Try, so the caption returns to Add
            ' mode on every path past the validation checks.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()

        End Try

    End Sub

    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' A mode of "P" previews the report, and any other value opens the designer. Each mode is
    ''' gated by its own permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim myReport As New StiReport
        Dim myRepname As String = myReportPath & "\Rep_electricmeter.mrt"
        Dim mySql As String = ""

        Try

            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Rows come from View_electric for the selected period, sorted by Roomcode.
            mySql = "Select * From View_electric Where Payitem=" & PayitemMarker() & " "
            mySql = mySql & "Order By Roomcode"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, DirectCast(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, DirectCast(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, DirectCast(myConn, MySqlConnection))
            End Select
            ' The key is bound only after the provider-specific SelectCommand exists, and
            ' SetPayitemParameter accepts it through the common DbCommand base type.
            SetPayitemParameter(myAdapter.SelectCommand)

            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "View_electric")

            ' An empty result blocks only the preview. The designer still opens with an empty
            ' dataset, so the layout can be edited without data.
            If mChkprintdata = "P" Then
                If myDs.Tables("View_electric").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            myReport.ScriptLanguage = StiReportLanguageType.VB
            myReport.Load(myRepname)

            ' The report is compiled before its variables are assigned, and those variables are
            ' set through the report indexer.
            myReport.Compile()

            myReport("Companyname") = myCompanyName
            myReport("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            myReport("Companytel") = myCompanyTel
            myReport("Printname") = myUserName

            ' Registers the filled dataset, whose table name "View_electric" is what the report's
            ' data source refers to.
            myReport.RegData(myDs)

            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If

            ' Logs after the report window is shown: "P" for preview and "S" for design. Each
            ' entry uses a new command and its own short transaction on the still-open connection.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    Dim myTr As OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "P", "", DirectCast(myConn, OleDbConnection), DirectCast(myCmd, OleDbCommand), myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "S", "", DirectCast(myConn, OleDbConnection), DirectCast(myCmd, OleDbCommand), myTr)
                    End If
                    myTr.Commit()
                Case 1
                    myCmd = New SqlCommand
                    Dim myTr As SqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "P", "", DirectCast(myConn, SqlConnection), DirectCast(myCmd, SqlCommand), myTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "S", "", DirectCast(myConn, SqlConnection), DirectCast(myCmd, SqlCommand), myTr)
                    End If
                    myTr.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    Dim myTr As MySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "P", "", DirectCast(myConn, MySqlConnection), DirectCast(myCmd, MySqlCommand), myTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "S", "", DirectCast(myConn, MySqlConnection), DirectCast(myCmd, MySqlCommand), myTr)
                    End If
                    myTr.Commit()
            End Select

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' The lookup runs only when the person code box holds text.
    ''' </summary>
    Private Sub TxtArcode_Leave(sender As Object, e As System.EventArgs) Handles TxtPersoncode.Leave
        If TxtPersoncode.Text.Length > 0 Then
            ShowPersoncode(TxtPersoncode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Shows the search dialog modally at myScreenX and myScreenY. The chosen code comes back
    ''' through myFormParameterStrA, and a value that is blank after trimming is treated as no
    ''' selection.
    ''' </summary>
    Private Sub BtnSeekArcode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim frm As New Frm_seekpersoncode
        frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        frm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub

End Class
