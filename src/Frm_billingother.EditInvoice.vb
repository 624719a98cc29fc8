Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports Stimulsoft.Report
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Partial Public Class Frm_billingother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves an edited bill in one transaction: it checks that the bill can still be edited,
    ''' rewrites the header, replaces the linked accounting entry and the detail lines from the
    ''' grid, then logs the edit. The checks before the confirmation return without touching the
    ''' database.
    ''' </summary>
    Private Sub EditData()
        ' A user without edit rights is stopped here with no message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' Each check below shows its own warning and returns: no bill number, no tax document
        ' number, no account book, or an empty grid.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(TxtTaxdoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(LbBookcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Rows whose Acccode is empty are not counted, so a grid holding only blank rows gets the
        ' same warning as an empty grid.
        Dim i As Integer
        Dim mCount As Integer = 0
        For i = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, GridView.Columns("Acccode")) <> "" Then
                mCount = mCount + 1
            End If
        Next
        If mCount = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SqlClient and 2 MySQL. Any other value keeps whatever myConn and
        ' myCmd already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' One transaction covers the status check, the header update, the accounting rewrite,
            ' the detail rewrite and the log entry, so they are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' myCmd is shared with other routines, so parameters left by an earlier command are
            ' cleared. The commands here put their values into the SQL text instead.
            myCmd.Parameters.Clear()
            ' Only a bill still in status 'N' with Refdoctype '2' can be edited, the same
            ' condition DeleteData uses before it cancels a bill.
            mySql = "Select * From  Billinghead Where Docno=" & SqlParam(TxtDocno.Text) & " And Billingstatus='N' "
            mySql = mySql & " And Refdoctype = '2' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' The reader is closed on both branches before any other command runs on the same
            ' connection. On the not-found path, the Finally block still resets the title and
            ' closes the connection.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If
            myCmd.Parameters.Clear()
            ' Refdoctype, Saletype and Billingstatus are written as fixed values ('2', '1' and
            ' 'N'). Every other column is taken from the form.
            mySql = "Update Billinghead Set  "
            mySql = mySql & "Days=" & SqlParam(CheckDate(TxtDays.DateTime)) & ","
            mySql = mySql & "Times=" & SqlParam(TxtTimes.Text) & ","
            mySql = mySql & "Refdoctype='2',"
            mySql = mySql & "Refdoctrans=" & SqlParam(TxtRefdoctrans.Text) & ","
            mySql = mySql & "Roomcode=" & SqlParam(TxtRoomcode.Text) & ","
            mySql = mySql & "Arcarddoc=" & SqlParam(TxtArcarddoc.Text) & ","
            ' Payitem joins the year text, a dash and the first two characters of the month combo
            ' text. The same value is written to every detail line below.
            mySql = mySql & "Payitem=" & SqlParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
            mySql = mySql & "Dateline=" & SqlParam(CheckDate(TxtDateline.DateTime)) & ","
            mySql = mySql & "Doccode=" & SqlParam(TxtDoccode.Text) & ","
            mySql = mySql & "Doctitle=" & SqlParam(TxtDoctitle.Text) & ","
            mySql = mySql & "Docname=" & SqlParam(TxtDocname.Text) & ","
            mySql = mySql & "Docaddr1=" & SqlParam(TxtDocaddr1.Text) & ","
            mySql = mySql & "Docaddr2=" & SqlParam(TxtDocaddr2.Text) & ","
            mySql = mySql & "Doctel=" & SqlParam(TxtDoctel.Text) & ","
            mySql = mySql & "Docfax=" & SqlParam(TxtDocfax.Text) & ","
            mySql = mySql & "Docemail=" & SqlParam(TxtDocemail.Text) & ","
            mySql = mySql & "Docidcard=" & SqlParam(TxtDocidcard.Text) & ","
            mySql = mySql & "Docbranchcode=" & SqlParam(TxtDocbranchcode.Text) & ","
            ' Taxtype stores only the first character of the combo text, the same character
            ' CalcTax tests.
            mySql = mySql & "Taxtype=" & SqlParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
            ' Numeric values such as the tax rate and the totals are added to the SQL text
            ' directly, without SqlParam.
            mySql = mySql & "Taxrate=" & TxtTaxrate.Value & ","
            mySql = mySql & "Taxdoc=" & SqlParam(TxtTaxdoc.Text) & ","
            mySql = mySql & "Saletype='1',"
            ' The totals come from the summary boxes that CalcMoney fills, so they reflect the
            ' grid as it was last calculated.
            mySql = mySql & "Totaltrade=" & TxtTotaltrade.Value & ","
            mySql = mySql & "Totaltax=" & TxtTotaltax.Value & ","
            mySql = mySql & "Totalamount=" & TxtTotalamount.Value & ","
            mySql = mySql & "Totaldepositmoney=" & TxtTotaldepositmoney.Value & ","
            mySql = mySql & "Totalreserve=" & TxtTotalreserve.Value & ","
            mySql = mySql & "Totalinsure=" & TxtTotalinsure.Value & ","
            mySql = mySql & "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
            mySql = mySql & "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
            mySql = mySql & "Totalall=" & TxtTotalall.Value & ","
            mySql = mySql & "Billingstatus='N',"
            mySql = mySql & "Comments=" & SqlParam(TxtComments.Text) & ","
            ' The user columns are set to the user who makes the edit.
            mySql = mySql & "Usercode=" & SqlParam(Convert.ToString(myUserCode)) & ","
            mySql = mySql & "Username=" & SqlParam(Convert.ToString(myUserName)) & " "
            mySql = mySql & " Where Docno= " & SqlParam(TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Dim mDocnoacc As String = ""
            myCmd.Parameters.Clear()
            ' Only the first accounting header that refers to this bill is read. Its Docno is kept
            ' so the rewritten entry keeps the same number.
            mySql = "Select * From Accdatahead Where Refdoc =" & SqlParam(TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                mDocnoacc = mySqldr.Item("Docno")
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            ' The accounting header and its detail lines are deleted and then inserted again, not
            ' updated in place. This replaces the old lines with the current grid rows.
            mySql = "Delete From Accdatahead "
            mySql = mySql & " Where Docno=" & SqlParam(mDocnoacc) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myCmd.Parameters.Clear()
            mySql = "Delete From Accdatadetail "
            mySql = mySql & " Where Docno=" & SqlParam(mDocnoacc) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            myCmd.Parameters.Clear()
            ' The new header records this form as the source. Totalrecvmoney takes the bill's
            ' final balance (Totalall), Totalpaymoney is 0 and the status is 'N'.
            mySql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            mySql = mySql & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus, Usercode, Username) "
            mySql = mySql & " Values (" & SqlParam(mDocnoacc) & ","
            mySql = mySql & "" & SqlParam(CheckDate(TxtDays.DateTime)) & ","
            mySql = mySql & "" & SqlParam(TxtTimes.Text) & ","
            mySql = mySql & "" & SqlParam(Me.Name) & ","
            ' Srcdoc holds the form text after it has passed through ShowFormText.
            mySql = mySql & "" & SqlParam(ShowFormText(Me.Text)) & ","
            mySql = mySql & "" & SqlParam(TxtDocno.Text) & ","
            mySql = mySql & "" & SqlParam(LbBookcode.Text) & ","
            mySql = mySql & "" & SqlParam(LbBookdes.Text) & ","
            mySql = mySql & "" & SqlParam(LbBookname.Text) & ","
            mySql = mySql & "" & SqlParam(LbBookacc.Text) & ","
            mySql = mySql & "" & TxtTotalall.Value & ","
            mySql = mySql & "" & 0 & ","
            mySql = mySql & "'N',"
            mySql = mySql & "" & SqlParam(Convert.ToString(myUserCode)) & ","
            mySql = mySql & "" & SqlParam(Convert.ToString(myUserName)) & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'Delete Detail
            myCmd.Parameters.Clear()
            ' All existing detail lines of the bill are removed first, so the loop below can
            ' insert the grid rows in their current order.
            mySql = " Delete From Billingdetail "
            mySql = mySql & " Where Docno= " & SqlParam(TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The loop reads values from the focused row and moves focus with MoveNext, so j only
            ' counts steps. The grid must start at its first row for j to match the row being
            ' read.
            GridView.MoveFirst()
            Dim j As Integer
            For j = 0 To GridView.RowCount - 1
                ' A row with an empty Acccode is skipped, but j still advances. For example, grid
                ' rows 1 and 3 filled with row 2 blank give Items 1 and 3.
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then

                    myCmd.Parameters.Clear()
                    mySql = "Insert Into Billingdetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Meterbeginno,"
                    mySql = mySql & " Meterendno,Usecount,Quan,Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    mySql = mySql & " Values (" & SqlParam(TxtDocno.Text) & ","
                    mySql = mySql & "" & SqlParam(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)) & ","
                    ' Items uses the row's grid position plus one, and Accdatadetail uses the same
                    ' number for Docitems, so the two detail tables line up item by item.
                    mySql = mySql & "" & j + 1 & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acccode"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Accdes"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acctype"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Paytype"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Taxcalc"))) & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Meterbeginno") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Meterendno") & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Usecount"))) & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Quan") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Price") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Sumprice") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Reduceitempercent") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Priceamount") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Moneytrade") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Moneytax") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Amount") & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    myCmd.Parameters.Clear()
                    ' Each saved grid row also gets an accounting detail line. Its Recvmoney is
                    ' the row's Amount, Paymoney is 0 and Part is empty.
                    mySql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                    mySql = mySql & " Values (" & SqlParam(mDocnoacc) & ","
                    mySql = mySql & "" & j + 1 & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acccode"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Accdes"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Acctype"))) & ","
                    mySql = mySql & "" & SqlParam(Convert.ToString(GridView.GetFocusedRowCellValue("Paytype"))) & ","
                    mySql = mySql & "'',"
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Amount") & ","
                    mySql = mySql & "" & 0 & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            ' Focus is moved back to the first row so the grid does not stay on its last row after
            ' the save.
            GridView.MoveFirst()
            myCmd.Parameters.Clear()
            ' The edit is logged with action "E" on the same connection, command and transaction,
            ' so the log entry is rolled back if the commit is not reached.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            myTr.Commit()
            myConn.Close()
            ' The form is cleared after a save only when myClearText is "Y". Otherwise the saved
            ' bill stays on screen.
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' Any rollback error is swallowed, so the message shown is the first failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' This runs after a commit, after the not-found return and after an error, and puts
            ' the title back into Add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
End Class
