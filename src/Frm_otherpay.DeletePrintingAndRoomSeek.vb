' Deletes and prints "other pay" documents identified by the number in TxtDocno, and looks up a
' room code when the user types one or picks it from a search form. Both database methods choose
' an OleDb, SqlClient or MySql connection from myDatabasetype. They open it with the shared
' myStrConn and bind the document number as a parameter. They also write an audit log entry
' through the matching SaveLog routine inside a transaction. Connection, command, adapter and
' transaction objects are shared form fields, so each method creates and opens them again before
' use. Each method also closes the connection in Finally.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the header and detail rows of the current document and logs a "D" entry, all in one
    ''' transaction. The work is committed only if every step succeeds.
    ''' </summary>
    Private Sub DeleteData()
        Dim mSql As String
        Dim mParam As String
        Dim mOleDbdr As OleDbDataReader
        Dim myOleDbTransaction As OleDbTransaction
        Dim mSqlDr As SqlDataReader
        Dim mySqlTransaction As SqlTransaction
        Dim mMySqldr As MySqlDataReader
        Dim myMySqlTransaction As MySqlTransaction

        Dim mErr As Integer

        ' The permission flag "N" makes the delete silently do nothing, with no message.
        If mCandelete = "N" Then
            Return
        End If
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Return
        End If
        ' The provider index selects the ADO.NET family: 0 is OleDb, 1 is SQL Server and 2 is
        ' MySQL. The connection and command created here must come from the same family for
        ' .Connection to accept the assignment.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' OleDb binds parameters by position with "?" placeholders, while SqlClient and MySql
        ' match them by the name "@Docno". AddWithValue below uses the same name for all three.
        If myDatabasetype = 0 Then mParam = "?" Else mParam = "@Docno"
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From  Otherpayhead Where Docno=" & mParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' Read advances to the first row, and HasRows then tells whether the document exists.
            ' A missing number ends the method here, before any transaction is opened.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Return
            End If
            ' The reader must be closed before the delete commands run on this connection, because
            ' SqlClient without MARS refuses a command while a reader is open.
            mySqldr.Close()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The header is deleted before the detail lines. Both statements and the log write
            ' share myTr, so a failure in any of them rolls back all three.
            mSql = "Delete From Otherpayhead "
            mSql += "Where Docno=" & mParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            mSql = "Delete From Otherpaydetail "
            mSql += "Where Docno=" & mParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            Select Case myDatabasetype
                Case 0
                    ' The log call reuses the open connection, command and transaction. This makes
                    ' the "D" audit row part of the same commit as the deletes.
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            ClearText()
            ' After a successful delete the form is reset, and mChkrundoc is set back to "N".
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped so that a failure to roll back, for example when the transaction
            ' was never begun, does not raise a second error over the message already shown.
            Try
                myTr.Rollback()
            Catch ex1 As Exception
            End Try
        Finally
            ' The title is returned to "Add" mode whether the delete succeeded, failed or was
            ' aborted by an exception.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Takes "P" to preview the Rep_Otherpay template or any other value to open it in the
    ''' designer. Afterwards it logs "P" for a preview or "S" for a design session.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mReport As Stimulsoft.Report.StiReport
        Dim mReportpath As String
        Dim mSql As String
        Dim mParam As String

        Dim myDataset As DataSet
        Dim mPersonname As String

        Dim myOleDbTransaction As OleDb.OleDbTransaction
        Dim mySqlTransaction As SqlClient.SqlTransaction
        Dim myMySqlTransaction As MySql.Data.MySqlClient.MySqlTransaction

        Dim mErr As Integer

        ' Preview is governed by mCanprint and design by mCandesign. Either flag set to "N"
        ' returns without any message.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Return
            End If
        Else
            If mCandesign = "N" Then
                Return
            End If
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        If myDatabasetype = 0 Then mParam = "?" Else mParam = "@Docno"
        mReport = New Stimulsoft.Report.StiReport
        mReportpath = myReportPath & "\Rep_Otherpay.mrt"
        mSql = ""
        mPersonname = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The rows are ordered by Items and then Acccode, so the report lists lines in item
            ' order. Lines with the same item are sorted by account code.
            mSql = "Select * From View_Otherpay Where Docno=" & mParam & " "
            mSql += "Order By Items,Acccode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "View_Otherpay")
            ' Only a preview requires rows. Design mode continues with an empty dataset, so the
            ' template can still be opened when the document number is blank or unknown.
            If mChkprintdata = "P" Then
                If myDataset.Tables("View_Otherpay").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Return
                End If
            End If
            mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            mReport.Load(mReportpath)
            ' The template is loaded and compiled before the variables are assigned, since the
            ' indexer sets values on the compiled report.
            mReport.Compile()

            mReport("Companyname") = myCompanyName
            mReport("Companyaddr") = myCompanyAddr1 + " " + myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Companyfax") = myCompanyFax
            mReport("Printname") = myUserName
            ' mPersonname is never assigned anything but "" in this method, so the report always
            ' receives an empty person name.
            mReport("Personname") = mPersonname
            mReport("Companytax") = myCompanyTax
            ' The amount-in-words value is filled only when myLanguage is "TH". For any other
            ' language it is an empty string.
            If myLanguage = "TH" Then
                mReport("Thaibaht") = ThaiBaht(TxtTotalamount.Value)
            Else
                mReport("Thaibaht") = ""
            End If
            ' The dataset is registered with its table named "View_Otherpay", as filled above.
            mReport.RegData(myDataset)
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If

            ' Each provider needs its own typed transaction variable, because BeginTransaction
            ' returns a provider-specific type. The log is written only after Show or Design
            ' returns without an exception.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    myOleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myOleDbTransaction)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myOleDbTransaction)
                    End If
                    myOleDbTransaction.Commit()
                Case 1
                    myCmd = New SqlCommand
                    mySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mySqlTransaction)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mySqlTransaction)
                    End If
                    mySqlTransaction.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    myMySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myMySqlTransaction)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myMySqlTransaction)
                    End If
                    myMySqlTransaction.Commit()
            End Select

            myConn.Close()

        Catch ex As Exception
            ' Unlike DeleteData, this handler attempts no rollback. Any failure, including one
            ' from template loading or compiling, is reported only as a message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor is reset here as well as in the empty-result path, so every exit
            ' restores the default cursor.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
    Private Sub TxtRoomcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        ' Leaving the box empty skips the lookup. Otherwise the typed text is resolved in "Room"
        ' mode.
        If TxtRoomcode.Text.Length > 0 Then ShowRoomcode(TxtRoomcode.Text, "Room")
    End Sub
    Private Sub Btnseekroom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnseekroom.Click
        ' The search form returns its choice through the shared myFormParameterStrA rather than a
        ' property on the form. A blank value there means no lookup is made, and any other value
        ' is resolved in "Card" mode.
        Dim myfrm As New Frm_seekarcard
        myfrm.Location = New Point(myScreenX, myScreenY)
        myfrm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then ShowRoomcode(myFormParameterStrA, "Card")
    End Sub
End Class
