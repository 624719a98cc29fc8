' Cancels an accounting document, prints or designs its report, fills in the next document number,
' and opens a book-code lookup. Each database routine creates a connection and command into the
' shared form fields myConn and myCmd, choosing OleDb, SQL Server or MySQL classes by
' myDatabasetype 0, 1 or 2. It then opens the connection with myStrConn and closes it when done.
' Cancelling and printing record an audit entry through the SaveLog routine for that provider, on
' the same connection and inside a transaction. The lookup dialog hands its result back through
' the shared myFormParameterStrA value.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Components

Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cancels rather than deletes: the header row stays and only Accstatus is set to 'C'. The
    ''' method exits with no message when mCandelete is "N".
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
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
        Dim mvSQL As String = ""
        Dim mChkid As String = ""
        Dim mTotalamount As Decimal = 0
        Dim mVatamount As Decimal = 0
        ' OleDb binds parameters by position, so Access gets "?" and the "@Docno" name passed to
        ' AddWithValue is ignored. SqlClient and MySql bind by name, so the text must read "Where
        ' Docno=@Docno" to match the added parameter.
        Dim mParamName As String = If(myDatabasetype = 0, "?", "@Docno")
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The transaction starts before the existence check, so the lookup, the status update
            ' and the log entry all run under the same transaction.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mvSQL = "Select * From Accdatahead "
            mvSQL = mvSQL & " Where Docno=" & mParamName & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mvSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows reports whether the query returned any row, whatever Read returned. On no
            ' match the routine exits, and the Finally block still resets the form title.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close() : Exit Sub
            End If
            ' The reader has to be closed before the same connection can run the update command.
            mySqldr.Close()
            mvSQL = "Update Accdatahead Set "
            mvSQL = mvSQL & "Accstatus='C' "
            mvSQL = mvSQL & " Where Docno=" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mvSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' The log entry uses action code "D" and joins myTr, so the status change and its log
            ' entry are committed together.
            Select Case myDatabasetype
                Case 0 : SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1 : SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2 : SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            ClearText() : mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failure during Rollback is swallowed, so only the original error message reaches
            ' the user.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on success, not-found and error alike, returning the form title to Add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both buttons share PrintData: "P" shows the report, and "D" opens the report designer.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    'Stimulsoft Report
    Private Sub PrintData(ByVal mChkprintdata As String)

        ' Any value other than "P" is treated as design mode and is gated by mCandesign instead of
        ' mCanprint.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myDatabasetype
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
        Dim myDs As DataSet
        Dim myReport As New StiReport

        Dim mFileName As String = ""

        ' The report layout file is loaded from the configured report folder at run time.
        mFileName = myReportPath & "\Rep_accdata.mrt"
        Dim mvSQL As String = ""
        Dim mParamName As String = If(myDatabasetype = 0, "?", "@Docno")

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mvSQL = "Select * From View_accdata Where Docno=" & mParamName & " "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mvSQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mvSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mvSQL, myConn)
            End Select
            ' The same positional-versus-named placeholder rule as in DeleteData applies here.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            myDs = New DataSet
            myAdapter.Fill(myDs, "View_accdata")

            ' Only print mode refuses an empty result. Design mode continues with no rows, so the
            ' layout can still be edited.
            If mChkprintdata = "P" Then
                If myDs.Tables("View_accdata").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            myReport.ScriptLanguage = StiReportLanguageType.VB
            ' The template is loaded and compiled before the company and user values are assigned
            ' through the report indexer.
            myReport.Load(mFileName)
            myReport.Compile()

            myReport("Companyname") = myCompanyName
            myReport("CompanySname") = myCompanySName
            myReport("Companyaddr1") = myCompanyAddr1
            myReport("Companyaddr2") = myCompanyAddr2
            myReport("Companytel") = myCompanyTel
            myReport("Companyfax") = myCompanyFax
            myReport("Companyemail") = myCompanyMail
            myReport("Companytax") = myCompanyTax
            myReport("Printname") = myUserName

            ' The DataSet table is named View_accdata when filled, which is the name the report
            ' sees for its data.
            myReport.RegData(myDs)

            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            ' The transaction is opened only after Show or Design returns, and it covers just the
            ' log entry. Code "P" records a print and "S" records a design session.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Select Case myDatabasetype
                Case 0
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                Case 1
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                Case 2
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
            End Select
            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' Switches the form to Add mode and sets mChkrundoc to "Y" before generating the number.
        ' DeleteData later resets that flag to "N".
        Me.Text = SetMode(mFormtext, "Add") : mChkrundoc = "Y" : Rundoc()
    End Sub

    ''' <summary>
    ''' Does nothing when myRunDoc is "N". Otherwise it reads the first row of the Docno table,
    ''' which holds the prefix and the last used counter.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
        Select Case myDatabasetype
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
        Dim mvSQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mvSQL = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mvSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' For example, with Accdatadocref "AC " and Accdatadocrun 41, the text becomes
                ' "AC" followed by RunDigit(42). This method only reads the counter and never
                ' writes the incremented value back.
                TxtDocno.Text = Trim(mySqldr.Item("Accdatadocref")) & RunDigit(mySqldr.Item("Accdatadocrun") + 1)
            End If
            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The lookup dialog opens modally at the shared screen position. A blank or whitespace-only
    ''' myFormParameterStrA afterwards means nothing was picked, so ShowBookcode is skipped.
    ''' </summary>
    Private Sub BtnBookcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBookcode.Click
        Dim mFrm As New Frm_seekbookcode
        mFrm.Location = New Point(myScreenX, myScreenY)
        mFrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then ShowBookcode(myFormParameterStrA)
    End Sub

End Class
