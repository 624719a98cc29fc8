' Saves edits to an existing payment document inside one database transaction. EditData checks
' that the form has a document number and at least one grid row with an account code, and asks for
' confirmation. It then opens a connection of the configured provider type, rewrites the Payhead
' row and replaces all of its Paydetail rows. It also replaces the linked accounting header and
' detail rows with ones rebuilt from the grid, logs the edit and commits. SqlQuote prepares every
' text value for the concatenated SQL, and the grid loops read rows by moving the focused row, so
' each loop needs a MoveFirst first.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports MySql.Data.MySqlClient

Partial Public Class Frm_pay

#Region "EDIT DATA"

    ''' <summary>
    ''' Edits only when mCanedit is not "N". The early exits here come before the Try block, so the
    ''' Finally step that resets the caption to Add mode does not run for them.
    ''' </summary>
    Private Sub EditData()

        If mCanedit = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty grid and a grid whose rows all lack an Acccode get the same warning. For
        ' example, three rows with only blank account codes give mRowflag = 0 and stop the save.
        If (GridView.RowCount = 0) Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Else
            Dim mRowflag As Integer = 0
            For mkk = 0 To GridView.RowCount - 1
                If GridView.GetRowCellValue(mkk, GridView.Columns("Acccode")) <> "" Then
                    mRowflag += 1
                End If
            Next
            If mRowflag = 0 Then
                MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' The provider type picks the ADO.NET classes: 0 uses OleDb, 1 uses SqlClient and 2 uses
        ' MySqlClient. The same value later picks the matching audit log routine.
        Select Case myModule.myDatabasetype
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
                ' Closes the connection if it is still open from earlier use, so the new
                ' connection string can be set before Open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below sets .Transaction to myTr, so the header, detail, accounting and
            ' log writes commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Only documents with Billingstatus 'N' can be edited. If no row matches, the method
            ' exits inside the Try, so the Finally still closes the connection and resets the
            ' caption to Add mode.
            mySql = "Select * From  Payhead Where Docno='" & SqlQuote(TxtDocno.Text) & "' And Billingstatus='N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' Rebuilds every header column from the form controls. Billingstatus is forced back to
            ' 'N', and the current user is stamped on the row. The Doctype, Taxtype and Saletype
            ' values keep only the first character of their combo box text.
            mySql = " Update Payhead Set  "
            mySql &= " Refdoc = '" & SqlQuote(TxtRefdoc.Text) & "', "
            mySql &= " Days = '" & CheckDate(TxtDays.DateTime) & "', "
            mySql &= " Times = '" & SqlQuote(TxtTimes.Text) & "', "
            mySql &= " Doccode = '" & SqlQuote(TxtDoccode.Text) & "', "
            mySql &= " Doctitle = '" & SqlQuote(TxtDoctitle.Text) & "', "
            mySql &= " Docname = '" & SqlQuote(TxtDocname.Text) & "', "
            mySql &= " Docaddr1 = '" & SqlQuote(TxtDocaddr1.Text) & "', "
            mySql &= " Docaddr2 = '" & SqlQuote(TxtDocaddr2.Text) & "', "
            mySql &= " Doctel = '" & SqlQuote(TxtDoctel.Text) & "', "
            mySql &= " Docfax = '" & SqlQuote(TxtDocfax.Text) & "', "
            mySql &= " Docemail = '" & SqlQuote(TxtDocemail.Text) & "', "
            mySql &= " Docwebsite = '" & SqlQuote(TxtDocwebsite.Text) & "', "
            mySql &= " Docidcard = '" & SqlQuote(TxtDocidcard.Text) & "', "
            mySql &= " Docbranchcode = '" & SqlQuote(TxtDocbranchcode.Text) & "', "
            mySql &= " Doctype = '" & Mid(ComboDoctype.Text, 1, 1) & "', "
            mySql &= " Taxtype = '" & Mid(ComboTaxtype.Text, 1, 1) & "', "
            mySql &= " Taxrate = " & TxtTaxrate.Value & ", "
            mySql &= " Saletype = '" & Mid(ComboSaletype.Text, 1, 1) & "', "
            mySql &= " Dateline = '" & CheckDate(TxtDateline.DateTime) & "', "
            mySql &= " Totaltrade = " & TxtTotaltrade.Value & ", "
            mySql &= " Totaltax = " & TxtTotaltax.Value & ", "
            mySql &= " Totalamount = " & TxtTotalamount.Value & ", "
            mySql &= " Totalreducepercent = " & TxtTotalreducepercent.Value & ", "
            mySql &= " Totalreducemoney = " & TxtTotalreducemoney.Value & ", "
            mySql &= " Totalall = " & TxtTotalall.Value & ", "
            mySql &= " Comments = '" & SqlQuote(TxtComments.Text) & "', "
            mySql &= " Billingstatus = 'N', "
            mySql &= " Usercode = '" & SqlQuote(myUserCode) & "', "
            mySql &= " Username = '" & SqlQuote(myUserName) & "' "

            mySql &= " Where Docno = '" & SqlQuote(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()
            End With


            ' The detail lines are fully replaced rather than matched. All Paydetail rows for the
            ' document are deleted and then inserted again from the grid in the same transaction.
            mySql = " Delete From Paydetail "
            mySql &= " Where Docno= '" & SqlQuote(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()
            End With

            ' The loop counter only counts rows. Cell values come from the focused row, which
            ' MoveNext advances at the end of each pass.
            GridView.MoveFirst()
            For r = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    mySql = " INSERT INTO Paydetail ( Docno,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Quan,Usecount, "
                    mySql &= " Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    mySql &= " Values ( '" & SqlQuote(TxtDocno.Text) & "', "
                    ' Items is the grid row index plus one, so blank rows leave gaps. For example,
                    ' if rows 0 and 2 are filled, the stored Items are 1 and 3.
                    mySql &= " " & r + 1 & ","
                    mySql &= " '" & SqlQuote(GridView.GetFocusedRowCellValue("Acccode")) & "', "
                    mySql &= " '" & SqlQuote(GridView.GetFocusedRowCellValue("Accdes")) & "', "
                    ' Acctype keeps one character and Paytype keeps two. Quan, Price and the
                    ' amount columns are written without quotes, while Usecount is quoted as text.
                    mySql &= " '" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("Acctype"), 1, 1)) & "', "
                    mySql &= " '" & SqlQuote(Mid(GridView.GetFocusedRowCellValue("Paytype"), 1, 2)) & "', "
                    mySql &= " '" & SqlQuote(GridView.GetFocusedRowCellValue("Taxcalc")) & "', "
                    mySql &= " " & GridView.GetFocusedRowCellValue("Quan") & ", "
                    mySql &= " '" & SqlQuote(GridView.GetFocusedRowCellValue("Usecount")) & "', "
                    mySql &= " " & GridView.GetFocusedRowCellValue("Price") & ", "
                    mySql &= " " & GridView.GetFocusedRowCellValue("Sumprice") & ", "
                    mySql &= "" & GridView.GetFocusedRowCellValue("Reduceitempercent") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Priceamount") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Moneytrade") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Moneytax") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Amount") & ")"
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

            ' MoveFirst focuses the first grid row again, and the loop below writes one accounting
            ' detail line for each filled grid row. The accounting header carries TxtTotalall.
            GridView.MoveFirst()

            '***ลบเอกสารทางบัญชี 
            Dim mAccDocno As String = ""
            ' Finds the accounting document whose Refdoc is this payment's number and reuses its
            ' Docno. The accounting entry is therefore rebuilt under the same number instead of
            ' getting a new one.
            mySql = "Select * From Accdatahead Where Refdoc ='" & SqlQuote(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mAccDocno = mySqldr.Item("Docno")
            End If
            mySqldr.Close()

            ' The accounting header and all of its detail lines are removed before they are
            ' inserted again below.
            mySql = "Delete From Accdatahead "
            mySql &= " Where Docno='" & SqlQuote(mAccDocno) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()
            End With

            mySql = "Delete From Accdatadetail "
            mySql &= " Where Docno='" & SqlQuote(mAccDocno) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()
            End With

            ' Frmsrc records this form's Name and Srcdoc records its caption text through
            ' ShowFormText. Totalrecvmoney is 0, Totalpaymoney is TxtTotalall, and Accstatus is
            ' 'N'.
            mySql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            mySql &= " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus,Usercode,Username) "
            mySql &= " Values ('" & SqlQuote(mAccDocno) & "',"
            mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql &= "'" & SqlQuote(TxtTimes.Text) & "',"
            mySql &= "'" & Me.Name & "',"
            mySql &= "'" & ShowFormText(Me.Text) & "',"
            mySql &= "'" & SqlQuote(TxtDocno.Text) & "',"
            mySql &= "'" & SqlQuote(LbBookcode.Text) & "',"
            mySql &= "'" & SqlQuote(LbBookdes.Text) & "',"
            mySql &= "'" & SqlQuote(LbBookname.Text) & "',"
            mySql &= "'" & SqlQuote(LbBookacc.Text) & "',"
            mySql &= "0,"
            mySql &= "" & TxtTotalall.Value & ","
            mySql &= "'" & "N" & "',"
            mySql &= "'" & SqlQuote(myUserCode) & "',"
            mySql &= "'" & SqlQuote(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()
            End With


            Dim mAccItem As Integer = 0
            ' This loop relies on the MoveFirst above it to start again from the first grid row.
            For r = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    ' Unlike Items in Paydetail, Docitems counts only filled rows. For example,
                    ' filled rows 0 and 2 become Docitems 1 and 2.
                    mAccItem += 1
                    mySql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                    mySql &= " Values ('" & SqlQuote(mAccDocno) & "',"
                    mySql &= "" & mAccItem & ","
                    mySql &= "'" & SqlQuote(GridView.GetFocusedRowCellValue("Acccode")) & "',"
                    mySql &= "'" & SqlQuote(GridView.GetFocusedRowCellValue("Accdes")) & "',"
                    ' Every accounting detail line gets fixed codes, Acctype '2' and Paytype '20',
                    ' with an empty Part and Recvmoney 0. The row's Amount goes into Paymoney.
                    mySql &= "'" & "2" & "',"
                    mySql &= "'" & "20" & "',"
                    mySql &= "'" & "" & "',"
                    mySql &= "0 ,"
                    mySql &= "" & GridView.GetFocusedRowCellValue("Amount") & ")"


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


            ' The edit is logged with action "E" on the same connection and transaction before the
            ' commit, so the log entry rolls back along with the data if the commit is not
            ' reached.
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            myConn.Close()

            '***** Cleartext after  Save?  *****
            If myClearText = "Y" Then
                ' The form is cleared only after a successful commit, and only when myClearText is
                ' "Y".
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Any error from Rollback is swallowed so that the Finally block still runs.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs after success, after an error and after the not-found exit. It sets the caption
            ' back to Add mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns text ready to sit inside single quotes in SQL. Nothing and DBNull become an empty
    ''' string. For MySQL, backslashes are doubled first, and then single quotes are doubled for all
    ''' providers. For example, O'Neil becomes O''Neil, and on MySQL a\b becomes a\\b.
    ''' </summary>
    Private Function SqlQuote(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim s As String = CStr(value)
        If myModule.myDatabasetype = 2 Then s = s.Replace("\", "\\")
        Return s.Replace("'", "''")
    End Function

#End Region

End Class
