' Saves edits to one month's water-meter billing, taking the form's header fields and grid rows
' and writing them into a single database transaction. EditData first checks the edit right, the
' month and year, and the grid. It then updates the Watermeterhead row for the period and deletes
' that period's Watermeterdetail and Arcardwater rows. It inserts fresh rows for each grid row
' that passes the reading checks, then writes a log entry and commits. AddParam builds each
' statement's parameters, and the placeholder text it returns must be added to the SQL in the same
' order the parameters are created.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    '=========== EDIT DATA 
    Private Sub EditData()

        ' Without edit rights the method returns silently, with no message and no database work.
        If mCanedit = "N" Then Exit Sub

        ' Mid returns at most the first two characters, so this length is zero only when the month
        ' text is empty.
        If Mid(ComboMonth.Text, 1, 2).Length = 0 Then
            Windows.Forms.MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If TxtYear.Text.Length = 0 Then
            Windows.Forms.MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        '-----	Check Blank Items
        Dim mRowindex As Integer = 0, mCount As Integer = 0

        ' Walks the grid by moving the focused row, because GetFocusedRowCellValue reads only the
        ' focused row. The count grows while rows have a blank Arcarddoc and drops to zero at the
        ' first row that has one, so it stays positive only when every row is blank.
        With GridView
            .MoveFirst()

            For mCount = 0 To GridView.RowCount - 1
                If .GetFocusedRowCellValue("Arcarddoc") = "" Then
                    mRowindex += 1
                Else
                    mRowindex = 0
                    Exit For
                End If
                .MoveNext()
            Next
        End With

        If mRowindex > 0 Then
            Windows.Forms.MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' An empty grid skips the loop above and leaves the count at zero, so it needs its own
        ' check.
        If GridView.RowCount = 0 Then
            Windows.Forms.MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Windows.Forms.MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Selects the provider classes from myDatabasetype, with 0 for OleDb, 1 for SQL Server and
        ' 2 for MySQL. AddParam and the log call below branch on the same value.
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

        Dim strSql As String = ""
        ' The period key is the year text, a hyphen, and the first two characters of the month
        ' text. A month entry starting with "07" gives the year followed by "-07". The same key
        ' selects the header and both detail tables.
        Dim mPayitem As String = TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2)

        Try
            With myConn
                ' The connection object is shared by the form, so it is closed first in case it
                ' was left open and its connection string would be rejected.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below sets Transaction to this object. Providers such as SqlClient
            ' refuse to run a command on a connection with a pending transaction unless the
            ' command is enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '-----------------------------------------------------------------------

            '	Header
            myCmd.Parameters.Clear()
            strSql = "Select * From Watermeterhead Where Payitem=" & AddParam(myCmd, mPayitem) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' Only one row is read. HasRows then tells whether the period's header exists before
            ' anything is changed.
            mySqldr.Read()

            If mySqldr.HasRows = False Then
                Windows.Forms.MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                ' Exit Sub inside Try still runs the Finally block, so the mode text is reset and
                ' the connection is closed again.
                Exit Sub
            End If

            ' The reader must be closed before the same connection can run the update.
            mySqldr.Close()

            ' Clearing the parameters restarts AddParam's numbering at @p0 for each statement.
            myCmd.Parameters.Clear()
            strSql = "Update  Watermeterhead Set "
            ' The date goes into the SQL text as a quoted literal from CheckDate, not as a
            ' parameter, so it uses no parameter slot.
            strSql &= "Days='" & CheckDate(TxtDays.DateTime) & "',"
            strSql &= "Personcode=" & AddParam(myCmd, TxtPersoncode.Text) & ","
            strSql &= "Persontitle=" & AddParam(myCmd, TxtPersontitle.Text) & ","
            strSql &= "Personname=" & AddParam(myCmd, TxtPersonname.Text) & ","
            strSql &= "Comments=" & AddParam(myCmd, TxtComments.Text) & ","
            strSql &= "Usercode=" & AddParam(myCmd, myUserCode) & ","
            strSql &= "Username=" & AddParam(myCmd, myUserName) & " "
            strSql &= " Where Payitem=" & AddParam(myCmd, mPayitem) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '	Watermeterdetail
            myCmd.Parameters.Clear()
            ' The month's details are replaced wholesale. A grid row with a room code and a reading
            ' that fails the checks below stops the edit, and the whole transaction is rolled back.
            strSql = "Delete From Watermeterdetail "
            strSql &= "Where Payitem=" & AddParam(myCmd, mPayitem) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '	Arcardwater
            myCmd.Parameters.Clear()
            strSql = "Delete From Arcardwater "
            strSql &= "Where Payitem=" & AddParam(myCmd, mPayitem) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            '	Detail
            Dim rowcount As Integer = 0
            ' This flag marks whether the focused row passed the checks. It is reset to "N" at the
            ' end of every row.
            Dim strCHKedit As String = "N"

            With GridView
                .MoveFirst()
                For rowcount = 0 To GridView.RowCount - 1
                    ' Rows with a blank room code are never checked, inserted or rejected.
                    If Trim(.GetFocusedRowCellValue("Roomcode")).Length > 0 Then
                        If .GetFocusedRowCellValue("Watertype") = "2" Then  '-----	"2"=Fix
                            ' Readings of mMaxmeter or more take their own path. For a fixed type, a
                            ' positive Watermoney is all that is required.
                            If .GetFocusedRowCellValue("OldWatermeter") >= mMaxmeter Then
                                ' A fixed-type row with a reading at or above mMaxmeter needs only
                                ' a positive Watermoney. Below mMaxmeter it also needs a
                                ' non-decreasing reading and positive units.
                                If .GetFocusedRowCellValue("Watermoney") > 0 Then
                                    strCHKedit = "Y"
                                End If
                            Else
                                If .GetFocusedRowCellValue("OldWatermeter") <= .GetFocusedRowCellValue("Watermeter") Then
                                    If .GetFocusedRowCellValue("Watermoney") > 0 And .GetFocusedRowCellValue("Watermeterunit") > 0 Then
                                        strCHKedit = "Y"
                                    End If
                                End If
                            End If

                        Else
                            If .GetFocusedRowCellValue("OldWatermeter") >= mMaxmeter Then
                                ' In this branch a new reading lower than the old one is still
                                ' accepted, but only when both money and units are positive.
                                If .GetFocusedRowCellValue("OldWatermeter") >= 0 And .GetFocusedRowCellValue("Watermeter") >= 0 Then
                                    If .GetFocusedRowCellValue("OldWatermeter") <= .GetFocusedRowCellValue("Watermeter") Then
                                        strCHKedit = "Y"
                                    Else
                                        If .GetFocusedRowCellValue("Watermoney") > 0 And .GetFocusedRowCellValue("Watermeterunit") > 0 Then
                                            strCHKedit = "Y"
                                        End If
                                    End If
                                End If
                            Else
                                ' Below mMaxmeter a metered row passes only if the reading does
                                ' not decrease and the new reading is above zero. A new reading of
                                ' zero therefore never passes here.
                                If .GetFocusedRowCellValue("OldWatermeter") <= .GetFocusedRowCellValue("Watermeter") Then
                                    If .GetFocusedRowCellValue("OldWatermeter") >= 0 And .GetFocusedRowCellValue("Watermeter") > 0 Then
                                        If .GetFocusedRowCellValue("OldWatermeter") <= .GetFocusedRowCellValue("Watermeter") Then
                                            strCHKedit = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                    ' A failing row raises an error, using the room code as the message, only when
                    ' its reading is non-zero. A failing row with a zero reading is skipped
                    ' without a message. The catch below shows the error and rolls back
                    ' everything, including the header update and the deletes.
                    If strCHKedit = "N" And Trim(.GetFocusedRowCellValue("Roomcode")).Length > 0 And .GetFocusedRowCellValue("Watermeter") <> 0 Then
                        Throw New Exception(CStr(.GetFocusedRowCellValue("Roomcode")))
                    End If

                    If strCHKedit = "Y" Then

                        myCmd.Parameters.Clear()
                        strSql = "Insert Into Watermeterdetail(Payitem,Roomcode,Arcarddoc,OldWatermeter,Watermeter,Watermeterunit,Waterrate,Watermoney)"
                        strSql &= " Values (" & AddParam(myCmd, mPayitem) & " ,"
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Roomcode")) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Arcarddoc")) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("OldWatermeter")) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Watermeter")) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Watermeterunit")) & ","

                        ' Fixed-type rows store a literal zero rate instead of the grid's
                        ' Waterrate. The Arcardwater insert repeats this.
                        If .GetFocusedRowCellValue("Watertype") = "2" Then  '-----	"2"=Fix
                            strSql &= "0,"
                        Else
                            strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Waterrate")) & ","
                        End If
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Watermoney")) & " )"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' The item number for the Arcardwater row is the highest existing Items
                        ' value for this Arcarddoc and room plus one. It is 0 when there are none.
                        ' For example, existing items 0, 1 and 2 give 3. This period's rows were
                        ' already deleted, so only rows from other periods count.
                        Dim rowmax As Integer = 0
                        myCmd.Parameters.Clear()
                        strSql = "Select Max(Items) As Itemsmax From Arcardwater Where Arcarddoc=" & AddParam(myCmd, .GetFocusedRowCellValue("Arcarddoc")) & " "
                        strSql &= " And Roomcode=" & AddParam(myCmd, .GetFocusedRowCellValue("Roomcode")) & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()

                        If mySqldr.HasRows = True Then
                            ' Max over no rows returns a single NULL row, which leaves rowmax at
                            ' 0.
                            If Not IsDBNull(mySqldr.Item("Itemsmax")) Then
                                rowmax = (mySqldr.Item("Itemsmax")) + 1
                            End If
                        End If
                        ' Closed before the insert for the same reason as the header reader.
                        mySqldr.Close()

                        '	Item 1
                        myCmd.Parameters.Clear()
                        strSql = "Insert Into Arcardwater(Arcarddoc,Items,Roomcode,Payitem,Waterbeginno,Waterendno,Waterunit,Waterrate,Watermoney)"
                        strSql &= " Values (" & AddParam(myCmd, .GetFocusedRowCellValue("Arcarddoc")) & " ,"
                        ' The item number is placed in the SQL text as a number rather than passed
                        ' through AddParam.
                        strSql &= "" & rowmax & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Roomcode")) & ","
                        strSql &= "" & AddParam(myCmd, mPayitem) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("OldWatermeter")) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Watermeter")) & ","
                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Watermeterunit")) & ","
                        If .GetFocusedRowCellValue("Watertype") = "2" Then  '-----	"2"=Fix
                            strSql &= "0,"
                        Else
                            strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Waterrate")) & ","
                        End If

                        strSql &= "" & AddParam(myCmd, .GetFocusedRowCellValue("Watermoney")) & ")"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If
                    strCHKedit = "N"
                    .MoveNext()
                Next
                ' Returns focus to the first row so the grid is left at the top after the walk.
                .MoveFirst()
            End With

            myCmd.Parameters.Clear()
            ' The log is written inside the same transaction, marked "E" with the period key, so
            ' it is committed or rolled back together with the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2), "E", "", myConn, myCmd, myTr)
            End Select

            ' Nothing written above is kept until this commit. Any earlier exception goes to the
            ' catch block instead.
            myTr.Commit()
            myConn.Close()

            With GridView
                .MoveFirst()
            End With

            ' The form is cleared only when the shared myClearText setting is "Y".
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"

        Catch ex As Exception
            Windows.Forms.MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' A rollback that fails, for example because the transaction has already ended, is
                ' ignored so the error message already shown stays the only report.
                myTr.Rollback()
            Catch ex1 As Exception
            End Try
        Finally
            ' Runs after success, failure or an early exit from the Try, always setting the form's
            ' mode text back to Add.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Function AddParam(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@p" & cmd.Parameters.Count
        ' A Nothing value is stored as DBNull so the provider sends SQL NULL.
        p.Value = If(value Is Nothing, DBNull.Value, value)
        cmd.Parameters.Add(p)
        ' For OleDb the parameter name is ignored and only its position counts.
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function
End Class
