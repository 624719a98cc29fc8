' Saves a new payment document from the form into the database engine chosen by myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL), all inside one transaction. AddData checks the input and asks the
' user to confirm. It rejects a Docno already in Payhead, can take the next number from the Docno
' counter table, and writes the Payhead row plus one Paydetail row per grid row that has an
' account code. It then takes an accounting number from the same counter table, writes an
' Accdatahead row and matching Accdatadetail rows, logs the action and commits. The form-level
' myConn, myCmd, myTr and mySqldr are shared by every step, so the steps depend on this order on
' one open connection.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports Stimulsoft.Base
Imports Stimulsoft.Base.Drawing
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Components

Partial Public Class Frm_pay
    Inherits System.Windows.Forms.Form

#Region "Add Data"
    ''' <summary>
    ''' Turns a grid cell or text value into text for a quoted SQL literal. Nothing and DBNull
    ''' become an empty string. For MySQL (type 2) backslashes are doubled, because MySQL treats
    ''' them as escapes in string literals; single quotes are doubled for every engine. Example:
    ''' O'Brien\x becomes O''Brien\\x on MySQL and O''Brien\x elsewhere.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim text As String = ""
        If value IsNot Nothing AndAlso Not IsDBNull(value) Then text = CStr(value)
        If myDatabasetype = 2 Then text = Replace(text, "\", "\\")
        Return Replace(text, "'", "''")
    End Function

    Private Sub AddData()
        ' When mCanadd is "N" the method returns without any message.
        If mCanadd = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim I, mynum, K As Integer
        K = 0
        ' Counts the grid rows whose Acccode is not empty. K is only tested for zero. For example,
        ' three rows with one coded row gives K=1 and passes, while a grid of blank rows is
        ' refused, because blank rows are skipped by both insert loops below.
        For I = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(I, GridView.Columns("Acccode")) <> "" Then
                K = K + 1
            End If
        Next
        If K = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Nothing is written to the database unless the user answers Yes.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Builds fresh provider objects for the configured engine, so every later command goes
        ' through the matching ADO.NET provider.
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
        Dim mydocrun, mycountrec, mycountline, mycontline As Integer
        Dim mydocol As String
        Try

            ' ConnectionString can only be set on a closed connection, so any open connection is
            ' closed first.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' The duplicate check uses the number as typed, and it runs before the transaction
            ' starts.
            mySql = "Select * From Payhead Where Docno='" & SqlText(TxtDocno.Text) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader()

            End With
            ' HasRows reports whether any Payhead row matched. The reader is closed on both
            ' branches because the next command on this connection cannot run while a reader is
            ' still open on it.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
            End If

            ' From here on every statement is enlisted in myTr, so the header, details, counters,
            ' accounting rows and log entry are committed together or rolled back together in
            ' Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Only when both myRunDoc and mChkrundoc are "Y" is the typed number replaced. The new
            ' number is the Paydocref prefix followed by RunDigit of the counter plus one; for
            ' example, Paydocrun 41 yields RunDigit(42), and the counter is written back as 42
            ' inside the same transaction.
            If myRunDoc = "Y" Then
                ' Chk Runing Code 
                If mChkrundoc = "Y" Then
                    mySql = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtDocno.Text = Trim(CStr(mySqldr.Item("Paydocref"))) & RunDigit((mySqldr.Item("Paydocrun") + 1))
                        mydocrun = mySqldr.Item("Paydocrun")
                        mydocrun = mydocrun + 1
                        mySqldr.Close()

                        ' Docno is read as a single settings row, and this update has no filter,
                        ' so it sets Paydocrun on whatever rows the table holds.
                        mySql = "Update Docno Set Paydocrun=" & mydocrun & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()

                End If
            End If

            ' Inserts the header row with Billingstatus fixed to 'N' and the current user's code
            ' and name.
            mySql = " INSERT INTO Payhead ( Docno,Refdoc,Days,Times,Doccode,Doctitle,Docname,Docaddr1,Docaddr2,Doctel, "
            mySql = mySql & " Docfax,Docemail,Docwebsite,Docidcard,Docbranchcode,Doctype,Taxtype,Taxrate,Saletype,Dateline, "
            mySql = mySql & " Totaltrade,Totaltax,Totalamount,Totalreducepercent,Totalreducemoney,Totalall,Comments,Billingstatus, "
            mySql = mySql & " Usercode,Username) "
            mySql = mySql & " Values ( '" & SqlText(TxtDocno.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtRefdoc.Text) & "',"
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "'" & SqlText(TxtTimes.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDoccode.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDoctitle.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocname.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocaddr1.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocaddr2.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDoctel.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocfax.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocemail.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocwebsite.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocidcard.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocbranchcode.Text) & "',"
            ' Only the first character of the selected combo text is stored, so the combo items
            ' are expected to start with their code letter.
            mySql = mySql & "'" & Mid(ComboDoctype.Text, 1, 1) & "',"
            mySql = mySql & "'" & Mid(ComboTaxtype.Text, 1, 1) & "',"
            ' Numeric amounts go into the SQL unquoted, straight from the editor values.
            mySql = mySql & "" & TxtTaxrate.Value & ","
            mySql = mySql & "'" & Mid(ComboSaletype.Text, 1, 1) & "',"
            mySql = mySql & "'" & CheckDate(TxtDateline.DateTime) & "',"
            mySql = mySql & "" & TxtTotaltrade.Value & ","
            mySql = mySql & "" & TxtTotaltax.Value & ","
            mySql = mySql & "" & TxtTotalamount.Value & ","
            mySql = mySql & "" & TxtTotalreducepercent.Value & ","
            mySql = mySql & "" & TxtTotalreducemoney.Value & ","
            mySql = mySql & "" & TxtTotalall.Value & ","
            mySql = mySql & "'" & SqlText(TxtComments.Text) & "',"
            mySql = mySql & "'" & "N" & "', "
            mySql = mySql & "'" & SqlText(myUserCode) & "',"
            mySql = mySql & "'" & SqlText(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The loop moves focus from the first row through MoveNext and reads the focused row,
            ' so rows are saved in the grid's display order. Items is the loop index plus one, so
            ' numbering keeps gaps for blank rows; for example, coded rows at positions 0 and 2
            ' get Items 1 and 3.
            GridView.MoveFirst()
            For mycountline = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    mySql = "INSERT INTO Paydetail ( Docno,Items,Acccode,Accdes,Acctype,Paytype,Taxcalc,Quan,Usecount,"
                    mySql = mySql & " Price,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount ) "
                    mySql = mySql & " Values ( '" & SqlText(TxtDocno.Text) & "',"
                    mySql = mySql & "" & mycountline + 1 & ","
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Acccode")) & "',"
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Accdes")) & "',"
                    mySql = mySql & "'" & Mid(GridView.GetFocusedRowCellValue("Acctype"), 1, 1) & "',"
                    ' Paytype keeps the first two characters of the cell text, while Acctype keeps
                    ' one.
                    mySql = mySql & "'" & Mid(GridView.GetFocusedRowCellValue("Paytype"), 1, 2) & "',"
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Taxcalc")) & "',"
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Quan") & ","
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Usecount")) & "',"
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Price") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Sumprice") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Reduceitempercent") & ","
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & ", "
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

                End If
                GridView.MoveNext()
            Next

            ' Account Moving
            GridView.MoveFirst()
            ' The accounting number is taken from Accdatadocref and Accdatadocrun every time,
            ' whatever myRunDoc says. If Docno returns no row, mydocol stays empty and the
            ' accounting rows are written with an empty Docno.
            mydocol = ""
            'Accounting Transaction ---
            mySql = "Select * From Docno"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()

            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mydocol = Trim(CStr(mySqldr.Item("Accdatadocref"))) & RunDigit((mySqldr.Item("Accdatadocrun") + 1))
                mycontline = mySqldr.Item("Accdatadocrun")
                mycontline = mycontline + 1
                mySqldr.Close()

                ' mycontline holds the new counter here and is reused below as the loop index.
                mySql = "Update Docno Set Accdatadocrun=" & mycontline & ""
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            mySqldr.Close()

            ' The accounting header links back to its source through Frmsrc (this form's Name),
            ' Srcdoc (ShowFormText of the caption) and Refdoc (the payment number). Totalrecvmoney
            ' is 0 and Totalpaymoney is the document total.
            mySql = "Insert Into Accdatahead (Docno, Days, Times, Frmsrc, Srcdoc, Refdoc,Bookcode, Bookdes, Bookname, "
            mySql = mySql & " Bookacc, Totalrecvmoney, Totalpaymoney, Accstatus,Usercode,Username) "
            mySql = mySql & " Values ('" & mydocol & "',"
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "'" & SqlText(TxtTimes.Text) & "',"
            mySql = mySql & "'" & Me.Name & "',"
            mySql = mySql & "'" & ShowFormText(Me.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtDocno.Text) & "',"
            mySql = mySql & "'" & SqlText(LbBookcode.Text) & "',"
            mySql = mySql & "'" & SqlText(LbBookdes.Text) & "',"
            mySql = mySql & "'" & SqlText(LbBookname.Text) & "',"
            mySql = mySql & "'" & SqlText(LbBookacc.Text) & "',"
            mySql = mySql & " 0 ,"
            mySql = mySql & "" & TxtTotalall.Value & ","
            mySql = mySql & "'N',"
            mySql = mySql & "'" & SqlText(myUserCode) & "',"
            mySql = mySql & "'" & SqlText(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            GridView.MoveFirst()
            ' Each coded grid row becomes one accounting line with Docitems fixed at 1, Acctype
            ' "2", Paytype "20", an empty Part, Recvmoney 0 and Paymoney equal to the row's
            ' Amount.
            For mycontline = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then

                    mySql = "Insert Into Accdatadetail ( Docno, Docitems, Acccode, Accdes, Acctype, Paytype, Part, Recvmoney, Paymoney) "
                    mySql = mySql & " Values ('" & mydocol & "',"
                    mySql = mySql & "" & 1 & ","
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Acccode")) & "',"
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Accdes")) & "',"
                    mySql = mySql & "'" & "2" & "',"
                    mySql = mySql & "'" & "20" & "',"
                    mySql = mySql & "'" & "" & "',"
                    mySql = mySql & "0 ,"
                    mySql = mySql & "" & GridView.GetFocusedRowCellValue("Amount") & ")"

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

            ' The log entry with action "A" is written through the same connection, command and
            ' transaction, so it commits or rolls back with the document.
            GridView.MoveFirst()
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            ' Commits only after every insert and counter update has succeeded.
            myTr.Commit()
            myConn.Close()

            ' The form is cleared only when myClearText is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then
                ClearText()
            End If

            Exit Sub
        Catch ex As Exception
            ' Any failure shows the message and rolls back. The rollback is wrapped in its own
            ' Try, so an error during rollback does not escape, for example when the failure
            ' happened before BeginTransaction.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub

#End Region


End Class
