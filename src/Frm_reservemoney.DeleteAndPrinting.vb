' Deletes a reserve-money document and prints it or opens its report layout in the designer,
' working through the form-level connection, command, transaction and reader fields that both
' routines recreate for the database type in myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL).
' DeleteData runs one transaction: it checks the document exists, deletes it, sets the linked
' accounting headers to status C, recalculates the room's reserve totals on Arcardhead and writes
' a D log entry. PrintData fills a DataSet with the document, loads the report template chosen by
' pay type and shows or designs it. Afterwards it logs P or S in a short transaction of its own.
Imports Stimulsoft.Report
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form


    Private Sub DeleteData()
        ' A permission flag of "N" ends the routine before the document number is checked or any
        ' connection is opened.
        If mCandelete = "N" Then
            Exit Sub
        End If

        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The connection and command are replaced with new provider-specific objects for each
        ' delete. Every later step reuses this same command by resetting its text, transaction and
        ' parameters.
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
        Dim mSqlstr As String = ""
        Dim mCh As String = ""
        Dim mRecvtotal As Decimal = 0
        Dim mPaytotal As Decimal = 0

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn

                .Open()
            End With

            ' Every statement from here to Commit runs in this transaction. The deletion, the
            ' status change, the total recalculation and the log entry are committed together or
            ' rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '-> Check Data on Header
            mSqlstr = "Select * From Reservemoney "
            mSqlstr += " Where Docno=@Docno  "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = mSqlstr

                .Connection = myConn

                .Transaction = myTr

                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)

                mySqldr = .ExecuteReader()
            End With

            ' HasRows reports whether the query returned any row, whatever Read returned, so it
            ' works as the existence test here.
            mySqldr.Read()

            ' On a missing document the reader and connection are closed and the routine exits
            ' without committing. The Finally block still runs, resetting the form caption and
            ' closing the connection again.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                mySqldr.Close()
                myConn.Close()

                Exit Sub
            End If

            ' The open reader must be closed before the same connection can run the delete.
            mySqldr.Close()
            '<- End Check Data on Header

            mSqlstr = "Delete From Reservemoney "
            mSqlstr += " Where Docno=@Docno  "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = mSqlstr

                .Connection = myConn

                .Transaction = myTr

                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)

                .ExecuteNonQuery()
            End With

            '-> Update Acc Data Head
            mSqlstr = "Update Accdatahead Set "
            mSqlstr += "Accstatus='C' "
            mSqlstr += " Where Refdoc=@Refdoc "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = mSqlstr

                .Connection = myConn

                .Transaction = myTr

                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)

                .ExecuteNonQuery()
            End With
            '<- End Update Acc Data Head
            '====> Update Arcard Head
            Dim mTotalrecv As Decimal = 0
            Dim mTotalpay As Decimal = 0

            ' This query runs after the delete inside the same transaction, so the sums cover only
            ' the remaining reserve documents for this room and Arcarddoc. If no rows remain, SUM
            ' still returns one row of NULLs, and the IsDBNull checks leave both totals at 0.
            mSqlstr = "Select Sum(Recvreserve) As Recvreserves, Sum(Payreserve) As Payreserves From Reservemoney "
            mSqlstr += " Where Roomcode=@Roomcode  "
            mSqlstr += " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = mSqlstr

                .Connection = myConn

                .Transaction = myTr

                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Recvreserves")) Then
                    mTotalrecv = mySqldr.Item("Recvreserves")
                End If

                If Not IsDBNull(mySqldr.Item("Payreserves")) Then
                    mTotalpay = mySqldr.Item("Payreserves")
                End If
            End If

            mySqldr.Close()

            mSqlstr = "Update Arcardhead Set "
            ' The totals are written as literals with the invariant culture, so the decimal
            ' separator is always a period. For example, 1234.5 stays "1234.5" and never becomes
            ' "1234,5", which would split the value in the SQL.
            mSqlstr += "Totalrecvreserve=" & mTotalrecv.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            mSqlstr += "Totalpayreserve=" & mTotalpay.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' The net reserve is received minus paid. For example, receipts of 5000 and payments
            ' of 1500 give Totalreservemoney = 3500.
            mSqlstr += "Totalreservemoney=" & (mTotalrecv - mTotalpay).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
            mSqlstr += " Where Roomcode=@Roomcode  "
            mSqlstr += " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text

                .CommandText = mSqlstr

                .Connection = myConn

                .Transaction = myTr

                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)

                .ExecuteNonQuery()

                .Parameters.Clear()
            End With
            '<==== End Update Arcard Head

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

            ' The form is cleared only after a successful commit.
            ClearText()

            mChkrundoc = "N"

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The rollback sits in its own empty Try, so a failing rollback cannot raise a second
            ' error over the message already shown. This matters when the failure came before the
            ' transaction began.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on success, failure and not-found alike, putting the form caption back in
            ' Add mode.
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
    ''' The mode argument is "P" to print or "D" to design. Each mode is checked against its own
    ''' permission flag.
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

        Dim mReport As New StiReport
        Dim mRepfile As String = ""

        ' Pay type 14 picks the receive template and 21 picks the pay template. The file name is
        ' joined to myReportPath.
        If LbPaytype.Text = "14" Then
            mRepfile =  myReportPath & "\Rep_reservemoneyreceive.mrt"
        ElseIf LbPaytype.Text = "21" Then
            mRepfile =  myReportPath & "\Rep_reservemoneypay.mrt"
        End If

        Dim mSqlstr As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn

                .Open()
            End With

            ' This read uses a data adapter outside any transaction. The transaction is begun only
            ' for logging, after the report closes.
            mSqlstr = "Select * From Reservemoney Where Docno=@Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)

            Dim mDataSet As New DataSet
            myAdapter.Fill(mDataSet, "Reservemoney")

            ' An empty result stops only printing. Design mode goes on with an empty table so the
            ' layout can still be opened.
            If mChkprintdata = "P" Then
                If mDataSet.Tables("Reservemoney").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default

                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    myConn.Close()

                    Exit Sub
                End If
            End If

            ' The script language is set before Load and Compile, and the variables below are
            ' assigned only after Compile.
            mReport.ScriptLanguage = StiReportLanguageType.VB

            mReport.Load(mRepfile)
            mReport.Compile()

            ' Company details and the user name are passed to the report by variable name. Those
            ' names must match variables defined in the template.
            mReport.Item("Companyname") = myCompanyName
            mReport.Item("CompanySname") = myCompanySName
            mReport.Item("Companyaddr1") = myCompanyAddr1
            mReport.Item("Companyaddr2") = myCompanyAddr2
            mReport.Item("Companytel") = myCompanyTel
            mReport.Item("Companyfax") = myCompanyFax
            mReport.Item("Companyemail") = myCompanyMail
            mReport.Item("Companytax") = myCompanyTax

            mReport.Item("Printname") = myUserName
            ' The amount-in-words variable comes from the receive amount for pay type 14 and from
            ' the pay amount in every other case. ThaiBaht fills Thaibaht when the language is TH;
            ' otherwise EngBaht fills Engbaht using the main and sub currency values.
            If LbPaytype.Text = "14" Then
                If myLanguage = "TH" Then
                    mReport.Item("Thaibaht") = ThaiBaht(TxtRecvreserve.Value)
                Else
                    mReport.Item("Engbaht") = EngBaht(TxtRecvreserve.Value, myMaincurrency, mySubcurrency)
                End If
            Else
                If myLanguage = "TH" Then
                    mReport.Item("Thaibaht") = ThaiBaht(TxtPayreserve.Value)
                Else
                    mReport.Item("Engbaht") = EngBaht(TxtPayreserve.Value, myMaincurrency, mySubcurrency)
                End If
            End If

            ' The DataSet is registered with its table named "Reservemoney", the name the
            ' template's data source is expected to bind to.
            mReport.RegData(mDataSet)

            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If


            ' Logging happens after Show or Design returns, in a transaction that holds only the
            ' log entry.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '====> Insert Log
            If mChkprintdata = "P" Then
                Select Case myDatabasetype
                    Case 0
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Case 1
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Case 2
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                End Select
            Else
                Select Case myDatabasetype
                    Case 0
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    Case 1
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    Case 2
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                End Select
            End If
            '<==== End Insert Log

            myTr.Commit()

            myConn.Close()

        Catch ex As Exception
            ' Any error shows a message. No rollback is tried here; the Finally block closes the
            ' connection, which ends any transaction left open.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            Cursor.Current = Cursors.Default

            myConn.Close()
        End Try

    End Sub
End Class
