' Deletes, prints and lets the user design the water meter report for one billing period, and
' fills in the person code from typing or from a search dialog. Each action builds the same period
' key: the year text, a hyphen, then the first two characters of the month combo. The shared
' fields myConn, myCmd and myTr carry the connection, command and transaction, and myDatabasetype
' picks the provider: 0 for OleDb, 1 for SqlClient, 2 for MySql. Every delete, print or design run
' is written to the log through the matching SaveLog routine, inside the same transaction as the
' work it records.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Removes every header, detail and Arcardwater row of the chosen period in one transaction,
    ''' but only when the delete permission flag is not "N", both inputs are filled in, the user
    ''' confirms and a header row exists.
    ''' </summary>
    Private Sub DeleteData()
        Dim mSqlcmd As String
        Dim mOleDbdr As OleDbDataReader
        Dim mOleDbTr As OleDbTransaction
        Dim mSqlDbdr As SqlDataReader
        Dim mSqlTr As SqlTransaction
        Dim mMySqldr As MySqlDataReader
        Dim mMySqlTr As MySqlTransaction
        Dim mError As Exception
        Dim I As Integer

        'Delete data
        If mCandelete = "N" Then
            Exit Sub
        End If
        ' Mid returns the first two characters of the month text, so a blank combo yields an empty
        ' string and stops the delete before any database work; a text starting "07" contributes
        ' "07" to the key.
        If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TxtYear.Text.Length() = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The provider objects are created fresh on each call; a myDatabasetype outside 0 to 2
        ' leaves the earlier instances in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection()
                myCmd = New OleDbCommand()
            Case 1
                myConn = New SqlConnection()
                myCmd = New SqlCommand()
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand()
        End Select

        mSqlcmd = ""
        Try
            With myConn
                ' The connection string can only be changed while the connection is closed, so an
                ' open connection is closed before it is reassigned and reopened.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This lookup guards the deletes: if no header row has this key, nothing is removed
            ' and no log entry is written.
            mSqlcmd = "Select * From Watermeterhead Where Payitem=@Payitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                ' The reader is closed before the transaction starts, because the same connection
                ' has to run the delete commands next.
                mySqldr.Close()
            End If

            ' The three deletes and the log entry all run under myTr, so either all of them are
            ' committed or the Catch block rolls them all back.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mSqlcmd = "Delete From Watermeterhead "
            mSqlcmd = mSqlcmd & _
                    "Where Payitem=@Payitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .ExecuteNonQuery()
            End With

            ' Detail and Arcardwater rows are deleted with the same key and no existence check, so
            ' a table with no matching rows simply affects zero rows.
            mSqlcmd = "Delete From Watermeterdetail "
            mSqlcmd = mSqlcmd & _
                    "Where Payitem=@Payitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .ExecuteNonQuery()
            End With

            mSqlcmd = "Delete From Arcardwater "
            mSqlcmd = mSqlcmd & _
                    "Where Payitem=@Payitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlcmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .ExecuteNonQuery()
            End With
            ' The parameter list is emptied so the shared command passed to the log routine
            ' carries no leftover @Payitem value.
            myCmd.Parameters.Clear()

            ' The log entry uses action code "D" and the period key as its reference.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "D", "", myConn, myCmd, myTr)
            End Select
            ' The commit comes only after logging, so a failure while writing the log also undoes
            ' the deletes.
            myTr.Commit()
            myConn.Close()

            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            mError = ex
            MessageBox.Show(mErrorMsg & mError.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try so that an error from it cannot replace the message already
            ' shown for the original failure.
            Try
                myTr.Rollback()
            Catch ex1 As Exception
            End Try
        Finally
            ' Finally runs on every path, including the early exit when no header is found, so the
            ' title always returns to Add mode and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "P" opens the filled report for viewing and printing.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    ''' <summary>
    ''' "D" opens the report template in the designer.
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' Loads the View_water rows of the period into a DataSet, binds them to the report template,
    ''' then shows or designs the report and logs the action in a short transaction of its own.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mSqlcmd As String
        Dim mOleDbTr As OleDbTransaction
        Dim mSqlTr As SqlTransaction
        Dim mMySqlTr As MySqlTransaction
        Dim mError As Exception
        Dim I As Integer
        Dim mReportpath As String
        Dim myDs As DataSet
        Dim StiRpt As Stimulsoft.Report.StiReport

        'Print/Report
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection()
            Case 1
                myConn = New SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select

        StiRpt = New Stimulsoft.Report.StiReport
        ' The template file name is fixed, and the folder comes from myReportPath.
        mReportpath = myReportPath & "\Rep_watermeter.mrt"

        mSqlcmd = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Rows are sorted by Roomcode, so the report lists rooms in that order.
            mSqlcmd = "Select * From View_water Where Payitem=@Payitem Order By Roomcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mSqlcmd, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mSqlcmd, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mSqlcmd, myConn)
            End Select
            ' The parameter is added after the provider-specific command is built, because each
            ' provider has its own command type.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))

            myDs = New DataSet
            myAdapter.Fill(myDs, "View_water")

            ' Only print mode stops on an empty result; design mode opens the designer even when
            ' the period has no rows.
            If mChkprintdata = "P" Then
                If myDs.Tables("View_water").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            StiRpt.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            StiRpt.Load(mReportpath)
            ' Variables are assigned after Compile, on the compiled report, so the template's
            ' scripts see the company details and the user name.
            StiRpt.Compile()
            StiRpt("Companyname") = myCompanyName
            StiRpt("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            StiRpt("Companytel") = myCompanyTel
            StiRpt("Printname") = myUserName
            ' The DataSet is registered with its table named View_water, which is the name the
            ' template reads from.
            StiRpt.RegData(myDs)
            If mChkprintdata = "P" Then
                StiRpt.Show()
            Else
                StiRpt.Design()
            End If

            ' Each provider gets its own typed transaction variable, and it is committed right
            ' after the log call; printing logs "P" and designing logs "S".
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    mOleDbTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "P", "", myConn, myCmd, mOleDbTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "S", "", myConn, myCmd, mOleDbTr)
                    End If
                    mOleDbTr.Commit()
                Case 1
                    myCmd = New SqlCommand
                    mSqlTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "P", "", myConn, myCmd, mSqlTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "S", "", myConn, myCmd, mSqlTr)
                    End If
                    mSqlTr.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    mMySqlTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "P", "", myConn, myCmd, mMySqlTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "S", "", myConn, myCmd, mMySqlTr)
                    End If
                    mMySqlTr.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            mError = ex
            MessageBox.Show(mErrorMsg & mError.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor is reset here as well, so an exception cannot leave it showing.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the person code box with any text in it loads that code through ShowPersoncode; an
    ''' empty box is skipped.
    ''' </summary>
    Private Sub TxtArcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        If TxtPersoncode.Text.Length > 0 Then
            ShowPersoncode(TxtPersoncode.Text)
        End If
    End Sub

    ''' <summary>
    ''' The search dialog is modal and opens at myScreenX, myScreenY; the chosen code comes back
    ''' through myFormParameterStrA.
    ''' </summary>
    Private Sub BtnSeekArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim frm As New Frm_seekpersoncode

        frm.Location = New Point(myScreenX, myScreenY)
        frm.ShowDialog(Me)

        ' A blank or whitespace-only value in myFormParameterStrA skips the lookup, so the person
        ' fields stay as they were.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub
End Class
