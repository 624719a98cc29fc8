' Deletes an insurance-money document and previews or designs its report, against whichever
' provider myDatabasetype selects (0 OleDb, 1 SQL Server, 2 MySQL). DeleteData works inside one
' transaction: it confirms the document exists, removes it, sets Accstatus to C on accounting
' headers that reference it, recomputes the room and card document's received and paid totals from
' the remaining rows, writes them to Arcardhead, and logs the action before committing. PrintData
' loads the document into a DataSet, passes it with company fields to a Stimulsoft template, shows
' or designs it, then logs in a separate transaction. Both recreate and reuse the form's shared
' myConn and myCmd fields, along with myTr and, in DeleteData, mySqldr.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exits silently when delete rights are N, warns when no document number is entered, and asks
    ''' for confirmation before opening any connection.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then
            Exit Sub
        End If

        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningmsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' Connection and command classes must match the provider; a myDatabasetype outside 0 to 2
        ' leaves the objects from an earlier call in these fields.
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

        Dim mSql As String = ""
        Dim mDocno As String = ""
        Dim mTotalrecvinsures As Decimal : Dim mTotalpayinsures As Decimal
        Dim mTotalrecvinsure As Decimal = 0 : Dim mTotalpayinsure As Decimal = 0

        Try
            With myConn
                ' Closing first lets the connection string be reassigned, which providers refuse
                ' on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every read and write below shares this transaction, so the delete, the status
            ' change, the total refresh and the log entry commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * From Insuremoney "
            mSql &= " Where Docno=@Docno  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With

            ' When no row matches the document number, the method warns and leaves without
            ' committing; Finally still resets the title and closes the connection.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            ' The reader must be closed before the same command and connection can run the next
            ' statement.
            mySqldr.Close()

            mSql = "Delete From Insuremoney "
            mSql &= " Where Docno=@Docno  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            ' Accounting headers linked through Refdoc are kept and marked with status C instead
            ' of being deleted.
            mSql = "Update Accdatahead Set "
            mSql &= "Accstatus='C' "
            mSql &= " Where Refdoc=@Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With


            ' Totals start at zero, so when no rows remain for the room and card document, SUM
            ' returns NULL and both totals stay zero.
            mTotalrecvinsures = 0 : mTotalpayinsures = 0

            ' The sums run after the delete inside the same transaction, so the removed document's
            ' amounts are already excluded; for example, remaining rows receiving 500 and 300 and
            ' paying 200 give totals of 800 and 200.
            mSql = "Select Sum(Recvinsure) As  Recvinsures, Sum(Payinsure) As Payinsures From Insuremoney "
            mSql &= " Where Roomcode=@Roomcode  "
            mSql &= " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Recvinsures")) Then mTotalrecvinsures = mySqldr.Item("Recvinsures")
                If Not IsDBNull(mySqldr.Item("Payinsures")) Then mTotalpayinsures = mySqldr.Item("Payinsures")
            End If

            mySqldr.Close()

            ' Totalinsuremoney is received minus paid; with the example above it becomes 600.
            mSql = "Update Arcardhead Set "
            mSql &= "Totalrecvinsure=" & mTotalrecvinsures & ","
            mSql &= "Totalpayinsure=" & mTotalpayinsures & ","
            mSql &= "Totalinsuremoney=" & mTotalrecvinsures - mTotalpayinsures & " "
            mSql &= " Where Roomcode=@Roomcode  "
            mSql &= " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
                ' Leaves the shared command with no parameters before it is handed to the log
                ' routine.
                .Parameters.Clear()
            End With

            ' The log call with action code D uses the same connection, command and transaction,
            ' so the log row commits with the delete.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()
            ' The form is cleared and mChkrundoc reset to N only after a successful commit.
            ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback has its own Try, so an error from it is swallowed and the first message
            ' remains the only one shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Whether the delete succeeded, failed or found nothing, the title returns to Add mode
            ' and the connection is closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' mChkprintdata is P for a preview and any other value for the designer, and each path checks
    ''' its own permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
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
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim Report As New Stimulsoft.Report.StiReport
        Dim mSql As String
        Dim mFilename As String = ""
        ' The template file depends on the payment type label: 15 selects the receive report and
        ' 22 the pay report.
        If Me.LbPaytype.Text = "15" Then
            mFilename = myReportPath & "\Rep_insuremoneyreceive.mrt"
        ElseIf Me.LbPaytype.Text = "22" Then
            mFilename = myReportPath & "\Rep_insuremoneypay.mrt"
        End If

        mSql = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Insuremoney Where Docno=@Docno "

            ' A new adapter of the matching provider runs this select on its own command, outside
            ' myCmd and any transaction.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)

            Dim MyDs As New DataSet
            myAdapter.Fill(MyDs, "Insuremoney")
            ' Only the preview needs a matching row; the designer still opens when the document
            ' number matches nothing.
            If mChkprintdata = "P" Then
                If MyDs.Tables("Insuremoney").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            Report.Load(mFilename)
            Report.Compile()

            ' Report variables are set after Load and Compile, on the compiled report.
            Report("Companyname") = myCompanyName
            Report("CompanySname") = myCompanySName
            Report("Companyaddr1") = myCompanyAddr1
            Report("Companyaddr2") = myCompanyAddr2
            Report("Companytel") = myCompanyTel
            Report("Companyfax") = myCompanyFax
            Report("Companyemail") = myCompanyMail
            Report("Companytax") = myCompanyTax
            Report("Printname") = myUserName
            ' The amount text comes from TxtRecvinsure for type 15 and from TxtPayinsure for any
            ' other type; a myLanguage of TH fills Thaibaht, and any other language fills Engbaht
            ' using the main and sub currency settings.
            If Me.LbPaytype.Text = "15" Then
                If myLanguage = "TH" Then
                    Report("Thaibaht") = ThaiBaht(TxtRecvinsure.Value)
                Else
                    Report("Engbaht") = EngBaht(CStr(TxtRecvinsure.Value), myMaincurrency, mySubcurrency)
                End If
            Else
                If myLanguage = "TH" Then
                    Report("Thaibaht") = ThaiBaht(TxtPayinsure.Value)
                Else
                    Report("Engbaht") = EngBaht(CStr(TxtPayinsure.Value), myMaincurrency, mySubcurrency)
                End If
            End If
            ' RegData makes the DataSet's Insuremoney table the report's data source.
            Report.RegData(MyDs)

            If mChkprintdata = "P" Then
                Report.Show()
            Else
                Report.Design()
            End If

            ' Logging starts after Show or Design returns and uses its own transaction, with
            ' action code P for a preview and S for design.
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
            ' Errors here are only shown; Finally restores the cursor and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

End Class
