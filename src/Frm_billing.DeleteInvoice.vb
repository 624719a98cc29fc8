' Cancels the billing invoice shown on the form as one database transaction. DeleteData checks
' form flags and the document number and asks the user to confirm. It then marks the billing
' header and its accounting entries as cancelled, reopens the matching receivable line as unpaid,
' and deletes the deposit, reserve and insurance movements that reference the invoice. Finally it
' recomputes the receivable head's three running balances from the rows that remain. Every
' statement reuses the form-level myConn, myCmd, myTr and mySqldr fields, so each reader is closed
' before the next command runs, and the change log is written inside the same transaction before
' commit.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_billing
    ''' <summary>
    ''' Reads its inputs straight from the form's text boxes, so TxtDocno, TxtArcarddoc,
    ''' TxtRoomcode, TxtYear and ComboMonth must still describe the loaded invoice when this runs;
    ''' on success the form is cleared.
    ''' </summary>
    Private Sub DeleteData()

        ' Returns silently, with no message, when the form status flag is "C", the same code this
        ' method writes into Billingstatus.
        If mStatus = "C" Then
            Exit Sub
        End If

        ' A permission flag of "N" also ends the method without telling the user.
        If mCandelete = "N" Then
            Exit Sub
        End If

        ' Trim makes a document number of only spaces count as empty, so no connection is opened
        ' for it.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the data untouched; the connection has not been opened yet.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' myDatabasetype 0, 1 and 2 pick the OleDb, SQL Server and MySQL providers. The same
        ' number later picks the matching log writer, so the two Select Case blocks must stay in
        ' step.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSql As String = ""

        Try
            With myConn
                ' Closing first allows the shared connection field to be reassigned a connection
                ' string even if a previous call left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below is enlisted in this transaction, so either all updates, deletes
            ' and the log entry take effect together, or none do.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '----------ตรวจสอบสถานะ-----------------------------------------
            mSql = "Select * From  " & "Billinghead " & "Where Docno=@Docno "
            ' Only headers with Refdoctype '1' count. A document number that exists under another
            ' type is reported as not found.
            mSql = mSql & " And Refdoctype = '1' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
            End With

            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()

            ' HasRows is tested after Read, and the reader is closed before the next command,
            ' because one connection cannot carry a second command while a reader is open.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            mySqldr.Close()

            If True Then
                ' The header is kept and flagged 'C' rather than deleted, so the invoice number
                ' stays on record.
                mSql = "Update Billinghead Set Billingstatus='C'  "
                mSql = mSql & " Where Docno =@Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                    .ExecuteNonQuery()
                End With
            End If

            mSql = "Select * From  " & "Calccardhead Where Payitem=@Payitem "
            mSql = mSql & " And Roomcode =@Roomcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' The pay period key is the year text, a hyphen, and the first two characters of
                ' the month combo. For example, a month entry starting with "07" gives the year
                ' text followed by "-07". The same key must be built identically for the
                ' Arcarddetail update below.
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
            End With

            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()

            ' The period total falls back to 0 when no Calccardhead row matches, so the receivable
            ' line is then reset to a zero amount.
            Dim bGrandtotal As Decimal = 0

            If mySqldr.HasRows = True Then
                bGrandtotal = mySqldr.Item("Totalall")
            Else
                bGrandtotal = 0
            End If

            mySqldr.Close()

            ' Puts the receivable line back to unpaid. With a period total of 1200 it gets
            ' Totalall 1200, Totalpaymoney 0, Totalremain 1200, no pay date and an empty pay
            ' document.
            mSql = " Update Arcarddetail  Set "
            mSql = mSql & "Daypay=Null,"
            mSql = mSql & "Paydoc='',"
            ' The decimal is concatenated into the SQL text rather than passed as a parameter, so
            ' the text it converts to is what the database parses.
            mSql = mSql & "Totalall=" & bGrandtotal & ","
            mSql = mSql & "Totalpaymoney=0,"
            mSql = mSql & "Totalremain=" & bGrandtotal & ","
            mSql = mSql & "Paystatus='N' "
            mSql = mSql & " Where Arcarddoc=@Arcarddoc "
            mSql = mSql & " And Payitem=@Payitem "
            mSql = mSql & " And Roomcode=@Roomcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .ExecuteNonQuery()
            End With

            '---------------------แก้การบัญชี------------------------

            mSql = "Update Accdatahead Set "
            ' Accounting entries tied to the invoice number are flagged 'C' instead of removed.
            mSql = mSql & "Accstatus='C' "
            mSql = mSql & " Where Refdoc=@Refdoc "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            ' The deposit, reserve and insurance movements created by the invoice are deleted
            ' before the totals are recomputed. The sums below must run after these deletes to
            ' exclude them.
            mSql = "Delete From Depositmoney "
            mSql = mSql & " Where Refdoc=@Refdoc "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Reservemoney "
            mSql = mSql & " Where Refdoc=@Refdoc "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Insuremoney "
            mSql = mSql & " Where Refdoc=@Refdoc "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            '----------------------------------------------------คำนวณยอดใหม่------------------------
            ' ---------------------- Accdepositmoney Table ------------------------
            Dim bRecvdeposit As Decimal = 0
            Dim bPaydeposit As Decimal = 0

            ' SUM over no remaining rows yields NULL, which the IsDBNull checks turn into 0.
            mSql = "Select Sum(Recvdeposit) As Recvdeposits, Sum(Paydeposit) As Paydeposits From Depositmoney "
            mSql = mSql & " Where Roomcode=@Roomcode  "
            mSql = mSql & " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            End With
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()

            ' Each sum is read only when not NULL, so either column can independently stay at 0.
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvdeposits")) = False Then
                    bRecvdeposit = mySqldr.Item("Recvdeposits")
                End If
                If IsDBNull(mySqldr.Item("Paydeposits")) = False Then
                    bPaydeposit = mySqldr.Item("Paydeposits")
                End If
            End If
            mySqldr.Close()

            mSql = "Update Arcardhead Set "
            mSql = mSql & "Totalrecvdeposit=" & bRecvdeposit & ","
            mSql = mSql & "Totalpaydeposit=" & bPaydeposit & ","
            ' The net deposit is receipts minus payments. Receipts of 5000 and payments of 1500
            ' store Totaldepositmoney 3500, and the value can go negative if payments exceed
            ' receipts.
            mSql = mSql & "Totaldepositmoney=" & bRecvdeposit - bPaydeposit & " "
            mSql = mSql & " Where Roomcode=@Roomcode  "
            mSql = mSql & " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
            End With

            ' ---------------------- Accreservemoney Table ------------------------

            Dim bRecvreserve As Decimal = 0
            Dim bPayreserve As Decimal = 0

            ' Same pattern as deposits, applied to the Reservemoney rows of this room and
            ' receivable document.
            mSql = "Select Sum(Recvreserve) As Recvreserves, Sum(Payreserve) As Payreserves From Reservemoney "
            mSql = mSql & " Where Roomcode=@Roomcode  "
            mSql = mSql & " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            End With
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvreserves")) = False Then
                    bRecvreserve = mySqldr.Item("Recvreserves")
                End If
                If IsDBNull(mySqldr.Item("Payreserves")) = False Then
                    bPayreserve = mySqldr.Item("Payreserves")
                End If
            End If
            mySqldr.Close()

            mSql = "Update Arcardhead Set "
            mSql = mSql & "Totalrecvreserve=" & bRecvreserve & ","
            mSql = mSql & "Totalpayreserve=" & bPayreserve & ","
            ' The net reserve is received minus paid, computed in VB before it is written.
            mSql = mSql & "Totalreservemoney=" & bRecvreserve - bPayreserve & " "
            mSql = mSql & " Where Roomcode=@Roomcode  "
            mSql = mSql & " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
            End With

            ' ---------------------- Accinsuremoney Table ------------------------

            Dim bRecvinsure As Decimal = 0
            Dim bPayinsure As Decimal = 0

            ' Same pattern again for Insuremoney. Each of the three blocks updates only its own
            ' group of Arcardhead columns.
            mSql = "Select Sum(Recvinsure) As  Recvinsures, Sum(Payinsure) As Payinsures From Insuremoney "
            mSql = mSql & " Where Roomcode=@Roomcode  "
            mSql = mSql & " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
            End With
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Recvinsures")) = False Then
                    bRecvinsure = mySqldr.Item("Recvinsures")
                End If
                If IsDBNull(mySqldr.Item("Payinsures")) = False Then
                    bPayinsure = mySqldr.Item("Payinsures")
                End If
            End If
            mySqldr.Close()

            mSql = "Update Arcardhead Set "
            mSql = mSql & "Totalrecvinsure=" & bRecvinsure & ","
            mSql = mSql & "Totalpayinsure=" & bPayinsure & ","
            ' The net insurance is received minus paid, so a room with no insurance rows left gets
            ' 0 in all three columns.
            mSql = mSql & "Totalinsuremoney=" & bRecvinsure - bPayinsure & " "
            mSql = mSql & " Where Roomcode=@Roomcode  "
            mSql = mSql & " And Arcarddoc=@Arcarddoc  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
            End With

            '-------------------------------------------------------------
            myCmd.Parameters.Clear()
            ' The log entry is written with action "D" through the same connection, command and
            ' transaction, so it commits or rolls back together with the cancellation.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            ' Nothing above is permanent until this commit; an exception before it ends in the
            ' rollback below.
            myTr.Commit()
            myConn.Close()
            ' The form is cleared only after a successful commit. On failure the fields keep their
            ' values, so the user can retry.
            ClearText()

        Catch ex As Exception
            ' The provider's error text is appended to the form's error message so the user sees
            ' the cause.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' The rollback has its own empty Catch. If the transaction was never started or is
                ' no longer usable, the rollback's own error is swallowed and the user sees only
                ' the first message.
                myTr.Rollback()
            Catch
            End Try
            Exit Sub

        Finally
            ' Runs after the normal path, the not-found exit and the Catch exit alike, so the
            ' connection is closed on every way out; closing an already closed connection does no
            ' harm.
            myConn.Close()
        End Try

    End Sub

End Class
