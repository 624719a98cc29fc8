' Saves edits to an existing insurance deposit record in a single database transaction. EditData
' checks permission and required fields, asks for confirmation, and builds a connection and
' command for the configured database type. It then reads the stored row to capture its old room
' and card, and rewrites the row. If a voucher references the record, it replaces that voucher's
' head and its single detail line. It recomputes the deposit totals on the card the record now
' belongs to and, if it moved, on the card it left. Finally it writes an edit log entry and
' commits.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted SQL literal, for example O'Neil
    ''' becomes O''Neil. For MySQL (type 2), backslashes are doubled first, so a\b becomes a\\b.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If myDatabasetype = 2 Then
            value = Replace(value, "\", "\\")
        End If
        Return Replace(value, "'", "''")
    End Function

    Private Sub EditData()

        Dim myStr As String = ""
        Dim myDocaccno As String = ""

        Dim myRecvinsure As Decimal
        Dim myPayinsure As Decimal
        Dim myOldRoomcode As String = ""
        Dim myOldArcarddoc As String = ""

        ' When editing is not permitted, the routine returns silently with no message.
        If mCanedit = "N" Then
            Exit Sub
        End If

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Nothing is touched until the user confirms; answering No leaves the database unchanged.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        'สำหรับบันทึกลง Dataaccess และ แก้ไขบัญชี
        Select Case myDatabasetype
            ' Types 0, 1 and 2 select OLE DB, SQL Server and MySQL. The later log call casts myCmd
            ' to the matching provider type, so the two Select blocks must stay in step.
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


        myStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every later command is enlisted in this transaction, so all the updates, the voucher
            ' rewrite, the totals and the log commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


            With myCmd
                myStr = "Select * From Insuremoney "
                myStr = myStr & " Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'  "

                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' This exit is inside the Try, so the Finally block still runs: it resets the caption
            ' and closes the connection.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The old room and card must be captured before the Update below overwrites them.
            ' Without them, the card the record is moved away from would keep stale totals.
            myOldRoomcode = Convert.ToString(mySqldr.Item("Roomcode"))
            myOldArcarddoc = Convert.ToString(mySqldr.Item("Arcarddoc"))
            ' The reader is closed before the same connection runs another command, because the
            ' providers allow only one open reader per connection here.
            mySqldr.Close()

            'Update ข้อมูล
            myStr = "Update  Insuremoney Set "
            myStr = myStr & "Refdoc='" & EscapeSqlText(TxtRefdoc.Text) & "',"
            myStr = myStr & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            myStr = myStr & "Times='" & EscapeSqlText(TxtTimes.Text) & "',"
            myStr = myStr & "Roomcode='" & EscapeSqlText(TxtRoomcode.Text) & "',"
            myStr = myStr & "Arcarddoc='" & EscapeSqlText(TxtArcarddoc.Text) & "',"
            myStr = myStr & "Doccode='" & EscapeSqlText(TxtDoccode.Text) & "',"
            myStr = myStr & "Doctitle='" & EscapeSqlText(TxtDoctitle.Text) & "',"
            myStr = myStr & "Docname='" & EscapeSqlText(TxtDocname.Text) & "',"
            myStr = myStr & "Docaddr1='" & EscapeSqlText(TxtDocaddr1.Text) & "',"
            myStr = myStr & "Docaddr2='" & EscapeSqlText(TxtDocaddr2.Text) & "',"
            myStr = myStr & "Doctel='" & EscapeSqlText(TxtDoctel.Text) & "',"
            myStr = myStr & "Docemail='" & EscapeSqlText(TxtDocemail.Text) & "',"
            myStr = myStr & "Docidcard='" & EscapeSqlText(TxtDocidcard.Text) & "',"
            myStr = myStr & "Docbranchcode='" & EscapeSqlText(TxtDocbranchcode.Text) & "',"
            myStr = myStr & "Part='" & EscapeSqlText(TxtPart.Text) & "',"
            myStr = myStr & "Recvinsure=" & TxtRecvinsure.Value & ","
            myStr = myStr & "Payinsure=" & TxtPayinsure.Value & ","
            myStr = myStr & "Acccode='" & EscapeSqlText(LbAcccode.Text) & "',"
            myStr = myStr & "Accdes='" & EscapeSqlText(LbAccdes.Text) & "',"
            myStr = myStr & "Acctype='" & EscapeSqlText(LbAcctype.Text) & "',"
            myStr = myStr & "Paytype='" & EscapeSqlText(LbPaytype.Text) & "',"

            myStr = myStr & "Comments='" & EscapeSqlText(TxtComments.Text) & "',"
            myStr = myStr & "Usercode='" & EscapeSqlText(myUserCode) & "',"
            myStr = myStr & "Username='" & EscapeSqlText(myUserName) & "' "
            myStr = myStr & " Where Docno='" & EscapeSqlText(TxtDocno.Text) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ค้นหาข้อมูลบัญชี
            myDocaccno = ""
            ' Any voucher linked to this record is found through its Refdoc. If several match,
            ' only the first row read supplies the voucher number.
            myStr = "Select * From Accdatahead Where Refdoc ='" & EscapeSqlText(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                myDocaccno = mySqldr.Item("Docno")
            End If
            mySqldr.Close()

            ' The voucher is rewritten only when one already exists, and it keeps its original
            ' number. An edit never creates a voucher for a record that had none.
            If myDocaccno <> "" Then
            ' The head and detail rows are deleted and reinserted rather than updated, so the
            ' voucher ends up with exactly one detail line mirroring the form.
            myStr = "Delete From Accdatahead "
            myStr = myStr & " Where Docno='" & EscapeSqlText(myDocaccno) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            myStr = "Delete From Accdatadetail "
            myStr = myStr & " Where Docno='" & EscapeSqlText(myDocaccno) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The rebuilt head is marked with Accstatus N. Its totals repeat the record's received
            ' and paid amounts.
            myStr = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            myStr = myStr & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            myStr = myStr & " Values ('" & EscapeSqlText(myDocaccno) & "',"
            myStr = myStr & "'" & CheckDate(TxtDays.DateTime) & "',"
            myStr = myStr & "'" & EscapeSqlText(TxtTimes.Text) & "',"
            myStr = myStr & "'" & Me.Name & "',"
            myStr = myStr & "'" & ShowFormText(Me.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(TxtDocno.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbBookcode.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbBookdes.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbBookname.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbBookacc.Text) & "',"
            myStr = myStr & "" & TxtRecvinsure.Value & ","
            myStr = myStr & "" & TxtPayinsure.Value & ","
            myStr = myStr & "'" & "N" & "',"
            myStr = myStr & "'" & EscapeSqlText(myUserCode) & "',"
            myStr = myStr & "'" & EscapeSqlText(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' The single detail line is numbered 1 and carries the same account, part and amounts
            ' as the record itself.
            myStr = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
            myStr = myStr & " Values ('" & EscapeSqlText(myDocaccno) & "',"
            myStr = myStr & "" & 1 & ","
            myStr = myStr & "'" & EscapeSqlText(LbAcccode.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbAccdes.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbAcctype.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(LbPaytype.Text) & "',"
            myStr = myStr & "'" & EscapeSqlText(TxtPart.Text) & "',"
            myStr = myStr & "" & TxtRecvinsure.Value & ","
            myStr = myStr & "" & TxtPayinsure.Value & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            End If

            'คำนวณเงินรวม
            ' The card the record was moved from is recounted too.
            Dim myRoomcodes() As String = {TxtRoomcode.Text, myOldRoomcode}
            ' Index 0 holds the record's current room and card, and index 1 holds the ones it had
            ' before this edit.
            Dim myArcarddocs() As String = {TxtArcarddoc.Text, myOldArcarddoc}
            For i As Integer = 0 To 1
            ' If neither the room nor the card changed, the second pass would only repeat the
            ' first, so the loop stops after one pass.
            If i = 1 AndAlso myOldRoomcode = TxtRoomcode.Text AndAlso myOldArcarddoc = TxtArcarddoc.Text Then Exit For
            ' The sums are reset on each pass so the second card never inherits the first card's
            ' figures.
            myRecvinsure = 0
            myPayinsure = 0
            myStr = "Select Sum(Recvinsure) As  Recvinsures, Sum(Payinsure) As Payinsures From Insuremoney "
            myStr = myStr & " Where Roomcode='" & EscapeSqlText(myRoomcodes(i)) & "'  "
            myStr = myStr & " And Arcarddoc='" & EscapeSqlText(myArcarddocs(i)) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            If mySqldr.HasRows = True Then
                ' SUM returns NULL when no rows match, for example when the record was the last
                ' one on the card it left. In that case the totals stay 0 and the card is written
                ' back as zero.
                If Not IsDBNull(mySqldr.Item("Recvinsures")) Then
                    myRecvinsure = mySqldr.Item("Recvinsures")
                End If

                If Not IsDBNull(mySqldr.Item("Payinsures")) Then
                    myPayinsure = mySqldr.Item("Payinsures")
                End If
            End If
            mySqldr.Close()


            myStr = "Update Arcardhead Set "
            ' The net deposit is received minus paid. For example, sums of 5000 received and 2000
            ' paid give a Totalinsuremoney of 3000.
            myStr = myStr & "Totalrecvinsure=" & myRecvinsure & ","
            myStr = myStr & "Totalpayinsure=" & myPayinsure & ","
            myStr = myStr & "Totalinsuremoney=" & (myRecvinsure - myPayinsure) & " "
            myStr = myStr & " Where Roomcode='" & EscapeSqlText(myRoomcodes(i)) & "'  "
            myStr = myStr & " And Arcarddoc='" & EscapeSqlText(myArcarddocs(i)) & "'  "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Next


            ' The log entry is written through the same connection, command and transaction, so it
            ' is kept only if the whole edit commits.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, CType(myCmd, OleDbCommand), myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, CType(myCmd, SqlCommand), myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, CType(myCmd, MySqlCommand), myTr)
            End Select
            myTr.Commit()

            myConn.Close()

            ' Whether the form is cleared after a successful save depends on the myClearText
            ' setting.
            If myClearText = "Y" Then
                ClearText()
            End If
            ' mChkrundoc is set back to N only after a successful commit; the error path leaves it
            ' unchanged.
            mChkrundoc = "N"

        Catch ex As Exception
            ' Any failure in the steps above lands here, and the whole transaction is undone.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The inner Try swallows an exception from Rollback itself, so the user sees only the
            ' original error message.
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally
            ' This runs on every path, including the not-found exit and errors, so the caption
            ' always returns to Add mode and the connection is always closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The delete toolbar button simply hands off to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

End Class
