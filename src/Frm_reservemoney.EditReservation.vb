' Saves edits to an existing reservation-money document and keeps its linked accounting entry and
' the room card totals in step, all inside one transaction. EditData checks the form and opens a
' connection of the kind chosen by myDatabasetype. It reads the stored row to learn its previous
' room code and card document, then updates the row. If an Accdatahead row refers to the document,
' that head and its detail are deleted and rebuilt under the same Docno from the form's values.
' Card totals are then recomputed from Reservemoney sums for the new pair and, when it changed,
' the old pair; a log entry is written, the transaction commits, and any exception rolls it back.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization

Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal; for myDatabasetype 2,
    ''' the MySQL branch in EditData, backslashes are doubled too, since MySQL treats backslash as
    ''' an escape character in string literals by default. Example: O'Neil becomes O''Neil. A
    ''' Nothing value gives an empty literal.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        value = value.Replace("'", "''")
        If myDatabasetype = 2 Then value = value.Replace("\", "\\")
        Return value
    End Function

    Private Sub EditData()
        ' Returns silently when mCanedit is "N", before any prompt or connection is made.
        If mCanedit = "N" Then Exit Sub
        ' Both a document number and a book code are required, since the update targets Docno and
        ' the rebuilt accounting head stores the book code.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Answering No leaves everything untouched, because no connection has been opened yet.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Selects the provider: 0 OleDb, 1 SqlClient, 2 MySQL. myConn and myCmd are shared fields
        ' that every statement below and the SaveLog call reuse; any other value leaves them as
        ' they were.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mySql As String = ""
        Dim mDocno As String
        Dim mRecvreserves As Decimal
        Dim mPayreserves As Decimal
        Dim mOldRoomcode As String = ""
        Dim mOldArcarddoc As String = ""
        Try
            With myConn
                ' Closing first lets the ConnectionString be reassigned, which ADO.NET does not
                ' allow while a connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every read and write below enlists in this transaction, so the edit, the accounting
            ' rebuild and the card totals commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mySql = "Select * From Reservemoney "
            mySql = mySql & " Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' When no row matches, the connection closes with the transaction still uncommitted,
            ' so nothing is kept; the Finally block still runs on this Exit Sub.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The old room code and card document are captured before the update overwrites them,
            ' so the loop below can recompute the card the reservation is leaving.
            mOldRoomcode = Convert.ToString(mySqldr.Item("Roomcode"))
            mOldArcarddoc = Convert.ToString(mySqldr.Item("Arcarddoc"))
            ' The reader has to be closed before the shared command can run another statement on
            ' this connection.
            mySqldr.Close()

            mySql = "Update  Reservemoney Set "
            mySql = mySql & "Refdoc='" & EscapeSqlText(TxtRefdoc.Text) & "',"
            mySql = mySql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "Times='" & EscapeSqlText(TxtTimes.Text) & "',"
            mySql = mySql & "Roomcode='" & EscapeSqlText(TxtRoomcode.Text) & "',"
            mySql = mySql & "Arcarddoc='" & EscapeSqlText(TxtArcarddoc.Text) & "',"
            mySql = mySql & "Doccode='" & EscapeSqlText(TxtDoccode.Text) & "',"
            mySql = mySql & "Doctitle='" & EscapeSqlText(TxtDoctitle.Text) & "',"
            mySql = mySql & "Docname='" & EscapeSqlText(TxtDocname.Text) & "',"
            mySql = mySql & "Docaddr1='" & EscapeSqlText(TxtDocaddr1.Text) & "',"
            mySql = mySql & "Docaddr2='" & EscapeSqlText(TxtDocaddr2.Text) & "',"
            mySql = mySql & "Doctel='" & EscapeSqlText(TxtDoctel.Text) & "',"
            mySql = mySql & "Docemail='" & EscapeSqlText(TxtDocemail.Text) & "',"
            mySql = mySql & "Docidcard='" & EscapeSqlText(TxtDocidcard.Text) & "',"
            mySql = mySql & "Docbranchcode='" & EscapeSqlText(TxtDocbranchcode.Text) & "',"
            mySql = mySql & "Part='" & EscapeSqlText(TxtPart.Text) & "',"
            ' Amounts are written with invariant culture so the decimal separator is always a
            ' period whatever the regional settings; 1500.5 stays 1500.5, not 1500,5.
            mySql = mySql & "Recvreserve=" & Convert.ToString(TxtRecvreserve.Value, CultureInfo.InvariantCulture) & ","
            mySql = mySql & "Payreserve=" & Convert.ToString(TxtPayreserve.Value, CultureInfo.InvariantCulture) & ","
            mySql = mySql & "Acccode='" & EscapeSqlText(LbAcccode.Text) & "',"
            mySql = mySql & "Accdes='" & EscapeSqlText(LbAccdes.Text) & "',"
            mySql = mySql & "Acctype='" & EscapeSqlText(LbAcctype.Text) & "',"
            mySql = mySql & "Paytype='" & EscapeSqlText(LbPaytype.Text) & "',"
            mySql = mySql & "Comments='" & EscapeSqlText(TxtComments.Text) & "',"
            ' The edited row is restamped with the current user's code and name.
            mySql = mySql & "Usercode='" & EscapeSqlText(myUserCode) & "',"
            mySql = mySql & "Username='" & EscapeSqlText(myUserName) & "'  "
            mySql = mySql & " Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '---------------------------------------------------------------
            mDocno = ""
            ' The accounting entry is found through its Refdoc pointing at this reservation; only
            ' the first row read is used, and mDocno stays empty when there is none.
            mySql = "Select * From Accdatahead Where Refdoc ='" & EscapeSqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mDocno = mySqldr.Item("Docno")
            End If
            mySqldr.Close()

            ' An accounting entry is only rebuilt when one already exists; none is created here,
            ' and the existing Docno is reused.
            If mDocno.Length > 0 Then
            ' Head and detail are deleted and reinserted rather than updated, so the detail ends
            ' up holding exactly one line that matches the head.
            mySql = "Delete From Accdatahead "
            mySql = mySql & " Where Docno='" & EscapeSqlText(mDocno) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Accdatadetail "
            mySql = mySql & " Where Docno='" & EscapeSqlText(mDocno) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Frmsrc and Srcdoc record the producing form's name and text, and Accstatus is set
            ' back to 'N' on each rebuild.
            mySql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            mySql = mySql & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            mySql = mySql & " Values ('" & EscapeSqlText(mDocno) & "',"
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtTimes.Text) & "',"
            mySql = mySql & "'" & Me.Name & "',"
            mySql = mySql & "'" & ShowFormText(Me.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtDocno.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbBookcode.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbBookdes.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbBookname.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbBookacc.Text) & "',"
            ' The head totals equal the single detail line's amounts because the reservation
            ' carries just one receive and one pay amount.
            mySql = mySql & "" & Convert.ToString(TxtRecvreserve.Value, CultureInfo.InvariantCulture) & ","
            mySql = mySql & "" & Convert.ToString(TxtPayreserve.Value, CultureInfo.InvariantCulture) & ","
            mySql = mySql & "'N',"
            mySql = mySql & "'" & EscapeSqlText(myUserCode) & "',"
            mySql = mySql & "'" & EscapeSqlText(myUserName) & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Detail
            mySql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
            mySql = mySql & " Values ('" & EscapeSqlText(mDocno) & "',"
            ' The lone detail line is always numbered 1.
            mySql = mySql & "" & 1 & ","
            mySql = mySql & "'" & EscapeSqlText(LbAcccode.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbAccdes.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbAcctype.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(LbPaytype.Text) & "',"
            mySql = mySql & "'" & EscapeSqlText(TxtPart.Text) & "',"
            mySql = mySql & "" & Convert.ToString(TxtRecvreserve.Value, CultureInfo.InvariantCulture) & ","
            mySql = mySql & "" & Convert.ToString(TxtPayreserve.Value, CultureInfo.InvariantCulture) & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            End If

            '-----------------------------------------------------------
            Dim mRoomcodes() As String = {TxtRoomcode.Text, mOldRoomcode}
            Dim mArcarddocs() As String = {TxtArcarddoc.Text, mOldArcarddoc}
            For i As Integer = 0 To 1
            ' The second pass is skipped when neither room code nor card document changed, so the
            ' same card is not recomputed twice.
            If i = 1 AndAlso mOldRoomcode = TxtRoomcode.Text AndAlso mOldArcarddoc = TxtArcarddoc.Text Then Exit For
            ' Reset on each pass; a card with no matching rows makes SUM return NULL, which the
            ' IsDBNull checks leave as zero.
            mRecvreserves = 0
            mPayreserves = 0
            mySql = "Select Sum(Recvreserve) As Recvreserves, Sum(Payreserve) As Payreserves From Reservemoney "
            mySql = mySql & " Where Roomcode='" & EscapeSqlText(mRoomcodes(i)) & "'  "
            mySql = mySql & " And Arcarddoc='" & EscapeSqlText(mArcarddocs(i)) & "'  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Example: rows receiving 1000 and 300 and paying 200 give Recvreserves 1300 and
                ' Payreserves 200, so Totalreservemoney becomes 1100.
                If Not IsDBNull(mySqldr.Item("Recvreserves")) Then mRecvreserves = mySqldr.Item("Recvreserves")
                If Not IsDBNull(mySqldr.Item("Payreserves")) Then mPayreserves = mySqldr.Item("Payreserves")
            End If
            mySqldr.Close()

            ' Totals are recomputed from all rows rather than adjusted by a difference, and the
            ' sums already see the update made earlier in this transaction.
            mySql = "Update Arcardhead Set "
            mySql = mySql & "Totalrecvreserve=" & mRecvreserves.ToString(CultureInfo.InvariantCulture) & ","
            mySql = mySql & "Totalpayreserve=" & mPayreserves.ToString(CultureInfo.InvariantCulture) & ","
            mySql = mySql & "Totalreservemoney=" & (mRecvreserves - mPayreserves).ToString(CultureInfo.InvariantCulture) & " "
            mySql = mySql & " Where Roomcode='" & EscapeSqlText(mRoomcodes(i)) & "'  "
            mySql = mySql & " And Arcarddoc='" & EscapeSqlText(mArcarddocs(i)) & "'  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Next

            '-----------------------------------------------------------
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Commit happens only after every step has succeeded.
            myTr.Commit()
            myConn.Close()

            ' Clearing the form depends on the myClearText setting; mChkrundoc is reset to "N"
            ' either way.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            ' Rollback has its own Try so that an error there, such as a transaction already
            ' ended, does not hide the original message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs after success, failure or the not-found exit, putting the title back into Add
            ' mode and closing the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The delete toolbar button passes straight to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
End Class
