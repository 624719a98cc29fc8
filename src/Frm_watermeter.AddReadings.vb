' Saves one period's water-meter readings from the form's grid to the database in a single
' transaction. AddData checks the period inputs and the grid, then opens a connection of the kind
' chosen by myDatabasetype. It rejects a period that already has a Watermeterhead row. Otherwise
' it writes the head row, then a Watermeterdetail row and an Arcardwater row for each qualifying
' grid row, and a log entry before committing. The connection, command, transaction and reader are
' form-level fields reused for every statement, and SqlText and SqlNumber format each value
' spliced into the SQL.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export

Partial Public Class Frm_watermeter
    Inherits Form

    Private Sub AddData()
        Dim mycheck As DataSet
        Dim mychkexist As Integer
        Dim mySql As String
        Dim myreader As OleDb.OleDbDataReader
        Dim TrOleDb As OleDb.OleDbTransaction
        Dim myreader1 As SqlClient.SqlDataReader
        Dim TrSqlClient As SqlClient.SqlTransaction
        Dim myreader2 As MySqlDataReader
        Dim TrMySql As MySqlTransaction

        ' Without add permission the method returns silently, with no message.
        If mCanadd = "N" Then Exit Sub

        ' Only the first two characters of the month text form the period, so an empty month box
        ' is rejected here.
        If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If TxtYear.Text.Length = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        '//// Check ???????????? ?????????????
        Dim mrecexist As Integer = 0
        ' The loop counts rows with a blank Arcarddoc until it meets the first filled one, where
        ' it resets the count to zero and stops, so the warning below fires only when every row is
        ' blank. For example, blank, blank, filled gives 0, while three blanks give 3. Rows are
        ' read through the grid's focused row, which is why the grid is moved to the first row
        ' before and after.
        GridView.MoveFirst()
        For ic As Integer = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Arcarddoc") = "" Then
                mrecexist = mrecexist + 1
            Else
                mrecexist = 0
                Exit For
            End If
            GridView.MoveNext()
        Next ic
        GridView.MoveFirst()

        If mrecexist > 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty grid skips the loop and leaves the count at 0, so it needs its own check.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' Any other myDatabasetype value leaves the connection and command objects as they were.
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

        mySql = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every statement below runs inside this transaction, so the head, detail, card and
            ' log rows are committed together or rolled back together by the Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '////// Check Duplicate
            mySql = "Select * From Watermeterhead Where Payitem='" & SqlText(TxtYear.Text) & "-" & SqlText(Mid(ComboMonth.Text, 1, 2)) & "' "

            ' The period key is the year text, a hyphen and the first two month characters, and
            ' the same key becomes Payitem in the head, detail and card rows.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' When the period already exists, the method leaves before anything is inserted, and
            ' the Finally block still runs.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If

            ' The reader must be closed before the same connection can run the insert.
            mySqldr.Close()

            '//// Insert Watermeterhead 
            mySql = "Insert Into Watermeterhead(Payitem,Days,Personcode,Persontitle,Personname,Comments,Usercode,Username)"
            mySql = mySql & " Values ('" & SqlText(TxtYear.Text) & "-" & SqlText(Mid(ComboMonth.Text, 1, 2)) & "' ,"
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql = mySql & "'" & SqlText(TxtPersoncode.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtPersontitle.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtPersonname.Text) & "',"
            mySql = mySql & "'" & SqlText(TxtComments.Text) & "',"
            mySql = mySql & "'" & SqlText(myUserCode) & "',"
            mySql = mySql & "'" & SqlText(myUserName) & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '/// Insert Detail
            Dim mchkpaid As String = "N"
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank Roomcode never set the flag, so they are skipped, and the flag
                ' is reset to N at the end of every pass.
                If Trim(GridView.GetFocusedRowCellValue("Roomcode")).Length > 0 Then
                    ' Type "2" rows are saved only when Watermoney and Watermeterunit are both
                    ' above zero, either when OldWatermeter is at least mMaxmeter or when the new
                    ' reading is not below the old one.
                    If GridView.GetFocusedRowCellValue("Watertype") = "2" Then
                        If GridView.GetFocusedRowCellValue("OldWatermeter") >= mMaxmeter Then
                            If GridView.GetFocusedRowCellValue("Watermoney") > 0 And GridView.GetFocusedRowCellValue("Watermeterunit") > 0 Then
                                mchkpaid = "Y"
                            End If
                        ElseIf GridView.GetFocusedRowCellValue("OldWatermeter") <= GridView.GetFocusedRowCellValue("Watermeter") Then
                            If GridView.GetFocusedRowCellValue("Watermoney") > 0 And GridView.GetFocusedRowCellValue("Watermeterunit") > 0 Then
                                mchkpaid = "Y"
                            End If
                        End If
                    Else
                        ' For other types, when OldWatermeter is at least mMaxmeter and both
                        ' readings are non-negative, a new reading at or above the old one is
                        ' saved outright. A lower new reading, such as 5 against an old reading at
                        ' mMaxmeter, is saved only if money and units are both above zero.
                        If GridView.GetFocusedRowCellValue("OldWatermeter") >= mMaxmeter Then
                            If GridView.GetFocusedRowCellValue("OldWatermeter") >= 0 And GridView.GetFocusedRowCellValue("Watermeter") >= 0 Then
                                If GridView.GetFocusedRowCellValue("OldWatermeter") <= GridView.GetFocusedRowCellValue("Watermeter") Then
                                    mchkpaid = "Y"
                                Else
                                    If GridView.GetFocusedRowCellValue("Watermoney") > 0 And GridView.GetFocusedRowCellValue("Watermeterunit") > 0 Then
                                        mchkpaid = "Y"
                                    End If
                                End If
                            End If
                        ElseIf GridView.GetFocusedRowCellValue("OldWatermeter") <= GridView.GetFocusedRowCellValue("Watermeter") Then
                            ' Below mMaxmeter, a row is saved only when the new reading is above
                            ' zero and not below the old one. For example, old 120 and new 150 is
                            ' saved, but old 150 and new 120 is not.
                            If GridView.GetFocusedRowCellValue("OldWatermeter") >= 0 And GridView.GetFocusedRowCellValue("Watermeter") > 0 Then
                                If GridView.GetFocusedRowCellValue("OldWatermeter") <= GridView.GetFocusedRowCellValue("Watermeter") Then
                                    mchkpaid = "Y"
                                End If
                            End If
                        End If
                    End If
                End If

                If mchkpaid = "Y" Then

                    mySql = "Insert Into Watermeterdetail(Payitem,Roomcode,Arcarddoc,OldWatermeter,Watermeter,Watermeterunit,Waterrate,Watermoney)"
                    mySql = mySql & " Values ('" & SqlText(TxtYear.Text) & "-" & SqlText(Mid(ComboMonth.Text, 1, 2)) & "' ,"
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Roomcode")) & "',"
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Arcarddoc")) & "',"
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("OldWatermeter")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Watermeter")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Watermeterunit")) & ","
                    ' Type 2 rows store a rate of 0 instead of the grid's Waterrate, both here and
                    ' in Arcardwater.
                    If GridView.GetFocusedRowCellValue("Watertype") = "2" Then
                        mySql = mySql & "0,"
                    Else
                        mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Waterrate")) & ","
                    End If
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Watermoney")) & " )"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    '///// Get Max ?????????????????? ???? Arcardwater ???????????????????
                    Dim myitems As Integer = 0
                    ' Items numbers the card rows for each Arcarddoc and Roomcode pair, and the
                    ' next number is the current maximum plus one. For example, a maximum of 3
                    ' gives 4, while a pair with no rows yet leaves myitems at 0.
                    mySql = "Select Max(Items) As Itemsmax From Arcardwater Where Arcarddoc='" & SqlText(GridView.GetFocusedRowCellValue("Arcarddoc")) & "' "
                    mySql = mySql & " And Roomcode='" & SqlText(GridView.GetFocusedRowCellValue("Roomcode")) & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        ' A MAX query returns one row even when nothing matches, so this null test
                        ' is what detects an empty pair.
                        If IsDBNull(mySqldr.Item("Itemsmax")) = False Then
                            myitems = mySqldr.Item("Itemsmax") + 1
                        End If
                    End If

                    mySqldr.Close()

                    '/// Update ???? Arcardwater
                    mySql = "Insert Into Arcardwater(Arcarddoc,Items,Roomcode,Payitem,Waterbeginno,Waterendno,Waterunit,Waterrate,Watermoney)"
                    mySql = mySql & " Values ('" & SqlText(GridView.GetFocusedRowCellValue("Arcarddoc")) & "' ,"
                    mySql = mySql & "" & myitems & ","
                    mySql = mySql & "'" & SqlText(GridView.GetFocusedRowCellValue("Roomcode")) & "',"
                    mySql = mySql & "'" & SqlText(TxtYear.Text) & "-" & SqlText(Mid(ComboMonth.Text, 1, 2)) & "',"
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("OldWatermeter")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Watermeter")) & ","
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Watermeterunit")) & ","
                    If GridView.GetFocusedRowCellValue("Watertype") = "2" Then
                        mySql = mySql & "0,"
                    Else
                        mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Waterrate")) & ","
                    End If
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Watermoney")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

                ' Resetting the flag here keeps one row's result from carrying over to the next
                ' row.
                mchkpaid = "N"
                GridView.MoveNext()
            Next i

            GridView.MoveFirst()

            Select Case myDatabasetype
                Case 0
                    ' Each log variant receives the same connection, command and transaction as
                    ' the inserts.
                    SaveLogAccess(Text, Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "A", "", myConn, myCmd, myTr)
            End Select

            ' The commit happens only after every row and the log call have succeeded, so a
            ' failure on any row discards the whole period.
            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()

            ' myClearText decides whether the inputs are cleared after a successful save.
            If myClearText = "Y" Then
                ClearText()
            End If


            mChkrundoc = "N"
            Exit Sub

        Catch ex As Exception
            ' Any failure, including SqlNumber on a non-numeric cell, shows the message and rolls
            ' back. An error from the rollback itself is swallowed so that the Finally block still
            ' runs.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try

        Finally
            ' This runs on the success, duplicate and error exits alike, restoring the caption to
            ' Add mode and closing the connection. The validation exits before the Try do not
            ' reach it.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the text can sit inside a quoted SQL literal, turning a'b into
    ''' a''b. For MySQL (type 2) backslashes are doubled too, because MySQL treats them as escapes
    ''' in string literals. Concatenating with an empty string turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim mText As String = "" & value
        mText = Replace(mText, "'", "''")
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        Return mText
    End Function

    ''' <summary>
    ''' The invariant culture always writes "." as the decimal separator, so a value of twelve and a
    ''' half is written as 12.5 even under a comma locale. Nothing converts to 0, but DBNull or
    ''' non-numeric text throws, which aborts the save through the Catch.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        Return Convert.ToDecimal(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
