' Saves edits to an existing other-payment document, writing its header fields and account rows
' from the form and grid back to the selected database. EditData checks permissions and input,
' confirms with the user, and opens a connection of the configured provider type. It then updates
' the header, deletes and re-inserts the detail rows, and writes a log entry, all in one
' transaction. SqlText escapes every text value placed into these SQL strings.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_otherpay
   Inherits System.Windows.Forms.Form

#Region "Member"
#End Region

#Region "Method"

   ''' <summary>
   ''' Converts a value to text for a single-quoted SQL literal; Nothing or DBNull gives an empty
   ''' string. Quotes are doubled for every provider, so O'Brien becomes O''Brien; backslashes are
   ''' doubled only for provider type 2 (MySQL), so a\b becomes a\\b.
   ''' </summary>
   Private Function SqlText(ByVal value As Object) As String
      If value Is Nothing OrElse IsDBNull(value) Then Return ""
      Dim s As String = CStr(value)
      If myDatabasetype = 2 Then s = s.Replace("\", "\\")
      Return s.Replace("'", "''")
   End Function

   Private Sub EditData()
      ' Leaves silently, with no message, when the edit permission flag is "N".
      If mCanedit = "N" Then Exit Sub
      If Trim(TxtDocno.Text).Length = 0 Then
         MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If
      ' The loop walks the grid by moving the focused row and stops at the first row with an
      ' account code, resetting the count to zero. For codes "", "", "A100" the count goes 1, 2,
      ' then back to 0. It stays above zero only when no row has a code.
      Dim nMiss As Integer = 0
      GridView.MoveFirst()
      For n As Integer = 0 To GridView.RowCount - 1
         If GridView.GetFocusedRowCellValue("Acccode") = "" Then
            nMiss += 1
         Else : nMiss = 0 : Exit For
         End If
         GridView.MoveNext()
      Next
      ' Returns focus to the first row, because later steps also read values through the focused
      ' row.
      GridView.MoveFirst()

      If nMiss > 0 Then
         MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If
      ' An empty grid leaves the count at 0 and passes the check above, so it is caught here.
      If GridView.RowCount = 0 Then
         MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         Exit Sub
      End If

      If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
      ' The provider type picks the classes: 0 is OleDb, 1 is SQL Server, 2 is MySQL.
      Select Case myDatabasetype
         Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
         Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
         Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
      End Select
      Dim mSqlStr As String = ""
      Try
         With myConn
            If .State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
         End With
         ' Confirms that the header row exists before any change is made.
         mSqlStr = "Select * From  Otherpayhead Where Docno='" & SqlText(TxtDocno.Text) & "' "
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mSqlStr
            .Connection = myConn
            mySqldr = .ExecuteReader
         End With
         ' Read advances to the first row before HasRows is tested. The reader is closed before
         ' the transaction starts, so the connection is free for later commands.
         mySqldr.Read()
         If mySqldr.HasRows = False Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mySqldr.Close()
            myConn.Close()
            Exit Sub
         End If
         mySqldr.Close()
         myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

         mSqlStr = "Update Otherpayhead Set "
         mSqlStr &= "Days='" & CheckDate(TxtDays.DateTime) & "', "
         mSqlStr &= "Times='" & TxtTimes.Time & "',"
         ' Payitem is the year text, a hyphen, and the first two characters of the month
         ' selection.
         mSqlStr &= "Payitem='" & SqlText(TxtYear.Text) & "-" & SqlText(Mid(ComboMonth.Text, 1, 2)) & "',"
         mSqlStr &= "Roomcode='" & SqlText(TxtRoomcode.Text) & "',"
         mSqlStr &= "Arcarddoc='" & SqlText(TxtArcarddoc.Text) & "',"
         mSqlStr &= "Doccode='" & SqlText(TxtDoccode.Text) & "',"
         mSqlStr &= "Doctitle='" & SqlText(TxtDoctitle.Text) & "',"
         mSqlStr &= "Docname='" & SqlText(TxtDocname.Text) & "',"
         mSqlStr &= "Docaddr1='" & SqlText(TxtDocaddr1.Text) & "',"
         mSqlStr &= "Docaddr2='" & SqlText(TxtDocaddr2.Text) & "',"
         mSqlStr &= "Doctel='" & SqlText(TxtDoctel.Text) & "',"
         mSqlStr &= "Docfax='" & SqlText(TxtDocfax.Text) & "',"
         mSqlStr &= "Docemail='" & SqlText(TxtDocemail.Text) & "',"
         mSqlStr &= "Docwebsite='" & SqlText(TxtDocwebsite.Text) & "',"
         mSqlStr &= "Docidcard='" & SqlText(TxtDocidcard.Text) & "',"
         mSqlStr &= "Docbranchcode='" & SqlText(TxtDocbranchcode.Text) & "',"
         ' Only the first character of the tax-type selection is stored.
         mSqlStr &= "Taxtype='" & SqlText(Mid(ComboTaxtype.Text, 1, 1)) & "',"
         mSqlStr &= "Taxrate='" & TxtTaxrate.Value & "',"
         mSqlStr &= "Totaltrade='" & TxtTotaltrade.Value & "',"
         mSqlStr &= "Totaltax='" & TxtTotaltax.Value & "',"
         mSqlStr &= "Totalamount='" & TxtTotalamount.Value & "',"
         mSqlStr &= "Comments='" & SqlText(TxtComments.Text) & "',"
         mSqlStr &= "Usercode='" & SqlText(myUserCode) & "',"
         mSqlStr &= "Username='" & SqlText(myUserName) & "' "
         mSqlStr &= " Where Docno='" & SqlText(TxtDocno.Text) & "' "
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mSqlStr
            .Connection = myConn
            .Transaction = myTr
            .ExecuteNonQuery()
         End With
         ' Every detail row for the document is deleted and then rebuilt from the grid in the same
         ' transaction, so the detail rows are replaced as a whole set rather than matched one by
         ' one.
         mSqlStr = "Delete From Otherpaydetail "
         mSqlStr &= "Where Docno='" & SqlText(TxtDocno.Text) & "' "
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mSqlStr
            .Connection = myConn
            .Transaction = myTr
            .ExecuteNonQuery()
         End With
         GridView.MoveFirst()
         For n As Integer = 0 To GridView.RowCount - 1
            ' Rows without an account code are skipped.
            If Trim(GridView.GetFocusedRowCellValue("Acccode")).Length > 0 Then

               mSqlStr = " INSERT INTO Otherpaydetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Quan,Usecount,Price, "
               mSqlStr &= " Taxcalc,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
               mSqlStr &= " Values ('" & SqlText(TxtDocno.Text) & "',"
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Payitem")) & "', "
               ' Items comes from the grid position, not a running count, so skipped blank rows
               ' leave gaps: a blank first row and a filled second row give Items 2.
               mSqlStr &= " " & n + 1 & ","
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Acccode")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Accdes")) & "', "
               mSqlStr &= " '" & SqlText(Mid(GridView.GetFocusedRowCellValue("Acctype"), 1, 1)) & "', "
               mSqlStr &= " '" & SqlText(Mid(GridView.GetFocusedRowCellValue("Paytype"), 1, 2)) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Quan")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Usecount")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Price")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Taxcalc")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Sumprice")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Reduceitempercent")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Priceamount")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Moneytrade")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Moneytax")) & "', "
               mSqlStr &= " '" & SqlText(GridView.GetFocusedRowCellValue("Amount")) & "') "

               With myCmd
                  .CommandType = CommandType.Text
                  .CommandText = mSqlStr
                  .Connection = myConn
                  .Transaction = myTr
                  .ExecuteNonQuery()
               End With
            End If
            GridView.MoveNext()
         Next

         ' The log entry uses the same connection and transaction, so it is committed or rolled
         ' back together with the data.
         Select Case myDatabasetype
            Case 0 : SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            Case 1 : SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            Case 2 : SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
         End Select

         myTr.Commit()
         myConn.Close()
         GridView.MoveFirst()
         ' The form is cleared after a successful save only when the clear setting is "Y".
         If myClearText = "Y" Then ClearText()
         mChkrundoc = "N"
      Catch ex As Exception
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         ' The rollback is wrapped in its own Try because myTr may not exist yet if the failure
         ' happened before BeginTransaction, or the rollback itself may throw.
         Try : myTr.Rollback() : Catch : End Try
      Finally
         ' On success or failure, the form title is reset to Add mode and the connection is
         ' closed.
         Me.Text = SetMode(mFormtext, "Add")
         myConn.Close()
      End Try
   End Sub

#End Region

   ''' <summary>
   ''' Hands the delete button straight to DeleteData.
   ''' </summary>
   Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
      DeleteData()
   End Sub
End Class
