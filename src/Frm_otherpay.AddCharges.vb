' Saves a new other-payment document from the form: it validates the input, opens a connection of
' the configured database kind and rejects a document number that already exists. It can then take
' the next running number, and inside one transaction it inserts a header row, one detail row per
' grid line that has an account code, and a log entry. AddSqlParam adds each value as a parameter
' on the shared myCmd, so Parameters.Clear must run before each statement is built. The fields
' myConn, myCmd, myTr and mySqldr are shared and reused from step to step.
Imports Stimulsoft.Report
Imports DevExpress
Imports System.IO
Imports DevExpress.XtraEditors
Partial Public Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns silently when mCanadd is "N". Each validation failure shows its message and returns
    ''' before any connection is opened.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then
            Exit Sub
        End If

        'กรณีที่ยังไม่ใส่ docno
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'กรณีที่ไม่ใส่ accode
        Dim mCntdetail As Integer = 0
        For i As Integer = 0 To GridView.RowCount - 1
            ' Counts grid rows with a non-empty Acccode. If there are none, the save stops with
            ' mWarningMsg2.
            If GridView.GetRowCellValue(i, GridView.Columns("Acccode")) <> "" Then
                mCntdetail = mCntdetail + 1
            End If
        Next
        If mCntdetail = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '1.ตรวจสอบว่าเป็น grid ว่างหรือไม่ ถ้าว่างไม่ให้เพิ่ม
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '2.roomcode ให้ใส่จำเป็น
        If TxtRoomcode.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. The same value later makes AddSqlParam emit
        ' "?" placeholders for OleDb and picks the matching log routine.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mSql As String = ""
        Try
            With myConn
                ' ADO.NET does not allow changing the connection string while the connection is
                ' open, so an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '3.กรณี docno ต้องไม่ซ้ำ
            myCmd.Parameters.Clear()
            ' Parameters were cleared just above, so the document number binds as @p0, or as the
            ' single "?" under OleDb.
            mSql = "Select * From  Otherpayhead Where Docno=" & AddSqlParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' HasRows is true whenever the query matched at least one row, so any existing header
            ' with this Docno blocks the save.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()


            ' The transaction starts only after the duplicate check. Every later statement sets
            ' .Transaction = myTr, so a failure rolls back the counter update, the header, the
            ' details and the log together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '4.running document
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    '4.2 หา docno 
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The new number is the trimmed Otherpaydocref followed by RunDigit of the
                        ' stored counter plus one. For example, a counter of 41 gives
                        ' RunDigit(42), and 42 is then written back.
                        TxtDocno.Text = Trim(mySqldr.Item("Otherpaydocref")) & RunDigit(mySqldr.Item("Otherpaydocrun") + 1)
                        Dim mOtherpaydocrun As Integer = mySqldr.Item("Otherpaydocrun")
                        mOtherpaydocrun = mOtherpaydocrun + 1
                        mySqldr.Close()
                        ' The update has no Where clause, so it sets Otherpaydocrun on every row
                        ' of Docno.
                        mSql = "Update Docno Set Otherpaydocrun=" & (mOtherpaydocrun) & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Covers the case where Docno returned no row. When a row was found, the
                    ' reader was already closed before the update ran.
                    mySqldr.Close()

                End If
            End If


            myCmd.Parameters.Clear()
            ' Placeholders are produced in the same order as the column list. OleDb binds "?" by
            ' position, so the column order and the AddSqlParam calls must stay aligned.
            mSql = " INSERT INTO Otherpayhead (Docno,Days,Times,Payitem,Roomcode,Arcarddoc,Doccode,Doctitle,Docname,Docaddr1,Docaddr2, "
            mSql = mSql & " Doctel,Docfax,Docemail,Docwebsite,Docidcard,Docbranchcode,Taxtype,Taxrate,Totaltrade,Totaltax,Totalamount,Comments, "
            mSql = mSql & " Usercode,Username ) Values ( " & AddSqlParam(TxtDocno.Text) & ", "
            mSql = mSql & " " & AddSqlParam(CheckDate((TxtDays.DateTime))) & ","
            mSql = mSql & " " & AddSqlParam(TxtTimes.Text) & ", "
            ' Payitem is the year text, a dash and the first two characters of the month combo. A
            ' month entry starting "03" gives the year followed by "-03".
            mSql = mSql & " " & AddSqlParam((TxtYear.Text) & "-" & Mid(ComboMonth.Text, 1, 2)) & ", "
            mSql = mSql & " " & AddSqlParam(TxtRoomcode.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtArcarddoc.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDoccode.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDoctitle.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocname.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocaddr1.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocaddr2.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDoctel.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocfax.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocemail.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocwebsite.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocidcard.Text) & ", "
            mSql = mSql & " " & AddSqlParam(TxtDocbranchcode.Text) & ", "
            ' Only the first character of the tax-type combo is stored.
            mSql = mSql & " " & AddSqlParam(Mid(ComboTaxtype.Text, 1, 1)) & ", "
            mSql = mSql & " " & AddSqlParam(TxtTaxrate.Value) & ", "
            mSql = mSql & " " & AddSqlParam(TxtTotaltrade.Value) & ", "
            mSql = mSql & " " & AddSqlParam(TxtTotaltax.Value) & ", "
            mSql = mSql & " " & AddSqlParam(TxtTotalamount.Value) & ", "
            mSql = mSql & " " & AddSqlParam(TxtComments.Text) & ", "
            mSql = mSql & " " & AddSqlParam(myUserCode) & ", "
            mSql = mSql & " " & AddSqlParam(myUserName) & ") "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Values are read through the focused row, which MoveFirst and MoveNext advance
            ' together with i. The loop therefore depends on that focus movement, not on the
            ' index.
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                ' Rows whose Acccode is empty are skipped, but the loop keeps running through
                ' every grid row.
                If Trim(GridView.GetFocusedRowCellValue("Acccode") <> "") Then
                    myCmd.Parameters.Clear()
                    mSql = " INSERT INTO Otherpaydetail (Docno,Payitem,Items,Acccode,Accdes,Acctype,Paytype,Quan,Usecount,Price, "
                    mSql = mSql & " Taxcalc,Sumprice,Reduceitempercent,Reduceitemmoney,Priceamount,Moneytrade,Moneytax,Amount) "
                    mSql = mSql & " Values (" & AddSqlParam(TxtDocno.Text) & ","
                    mSql = mSql & " " & AddSqlParam((TxtYear.Text) & "-" & Mid(ComboMonth.Text, 1, 2)) & ", "
                    ' Items is the grid position, not a count of saved rows. If rows 1 and 3 have
                    ' codes and row 2 is blank, the detail rows get Items 1 and 3.
                    mSql = mSql & " " & (i + 1) & ","
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Acccode")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Accdes")) & ", "
                    ' Acctype keeps its first character and Paytype its first two, matching how
                    ' the header shortens the tax type.
                    mSql = mSql & " " & AddSqlParam(Mid((GridView.GetFocusedRowCellValue("Acctype")), 1, 1)) & ", "
                    mSql = mSql & " " & AddSqlParam(Mid((GridView.GetFocusedRowCellValue("Paytype")), 1, 2)) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Quan")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Usecount")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Price")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Taxcalc")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Sumprice")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Priceamount")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Moneytrade")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Moneytax")) & ", "
                    mSql = mSql & " " & AddSqlParam(GridView.GetFocusedRowCellValue("Amount")) & ") "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            myCmd.Parameters.Clear()

            ''''''''''''''''
            '9.บันทึก log file
            ''''''''''''''''
            '9.บันทึก log file
            ''''''''''''''''
            Select Case myDatabasetype
                ' The log entry is written with action "A" on the same connection, command and
                ' transaction, so it commits or rolls back together with the document.
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            ' After the commit, the grid returns to its first row. The form is cleared when
            ' myClearText is "Y". mChkrundoc goes back to "N", so the next save takes a running
            ' number only if it is set again.
            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            ' If the failure happened before BeginTransaction, Rollback can itself throw. The
            ' empty Catch keeps that from replacing the message already shown.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try : myTr.Rollback() : Catch : End Try
        Finally
            ' The Finally block runs on every exit from the Try, including the duplicate-number
            ' return. It restores the Add-mode title and closes the connection, which is harmless
            ' when the connection is already closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Function AddSqlParam(ByVal value As Object) As String
        Dim p As System.Data.IDbDataParameter = myCmd.CreateParameter()
        p.ParameterName = "@p" & myCmd.Parameters.Count
        p.Value = If(value Is Nothing, DBNull.Value, value)
        myCmd.Parameters.Add(p)
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function


End Class
