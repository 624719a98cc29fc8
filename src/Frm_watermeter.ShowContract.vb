' Fills the focused row of the water-meter grid with an active card's previous meter reading and
' water pricing, once the card's contract is found to cover the month and year chosen on the form.
' ShowArcard opens a new connection of the kind chosen by myDatabasetype (OleDb, SQL Server or
' MySQL) and builds every query as text, escaping values through a local helper. It reads
' Arcardhead for the card, ArcardWater for the latest recorded reading, then Arcardhead again for
' the water type. It works through the shared myConn, myCmd, myAdapter and mySqlDr members.
' mChkLoop is False while it runs and True again when it ends.
Imports DevExpress.XtraEditors.Repository
Imports Infragistics.Win
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports System.Management
Imports MySql.Data.MySqlClient
Partial Public Class Frm_watermeter

    ''' <summary>
    ''' SeekDoc is either a card document number or the literal "CARDNO", which makes the method
    ''' find the room's active card itself. Chknight set to "DChn" turns on the duplicate-room check
    ''' at the end.
    ''' </summary>
    Private Sub ShowArcard(ByVal SeekDoc As String, ByVal mRoomcode As String, ByVal Chknight As String, ByVal Payitem As String)
        Dim mAdapter As DataSet
        Dim SqlA As String
        Dim myOleDr As OleDb.OleDbDataReader
        Dim mySqlClientDr As SqlDataReader
        Dim myMySqlDr As MySqlDataReader
        Dim mDateV1 As Date
        Dim mDateV2 As Date
        Dim mDateR1 As Date
        Dim mDateR2 As Date
        Dim mYear As Integer
        Dim mArcarddoc As String
        Dim iRow As Integer
        Dim i, j As Integer
        ' Doubles single quotes for every provider. For MySQL only, it first doubles backslashes
        ' as well, since MySQL treats a backslash as an escape. For example O'Neil becomes
        ' O''Neil, and a\b becomes a\\b on MySQL.
        Dim SqlText As Func(Of String, String) = Function(mValue As String) If(myDatabasetype = 2, Replace(Replace(mValue, "\", "\\"), "'", "''"), Replace(mValue, "'", "''"))
        ' An empty document ends the call before any connection is made and before mChkLoop is
        ' touched.
        If SeekDoc.Length = 0 Then : Exit Sub : End If
        ' Stays False until the Finally block or the no-card exit sets it back to True.
        mChkLoop = False
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. The same switch picks the adapter type for
        ' each DataSet fill below.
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
        SqlA = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '===========================================================Arcard Head==================
            SqlA = "Select * From Arcardhead Where Cardstatus='N' "
            ' With "CARDNO" the card is found by room alone. Otherwise the document and the room
            ' must both match. Only cards with status N are considered.
            If SeekDoc <> "CARDNO" Then
                SqlA = SqlA & " And Arcarddoc = '" & SqlText(SeekDoc) & "'"
                SqlA = SqlA & " And Roomcode ='" & SqlText(mRoomcode) & "' "
            Else
                SqlA = SqlA & " And Roomcode ='" & SqlText(mRoomcode) & "' "
            End If
            ' The ordering makes Rows(0) the lowest document number for the room, and that row's
            ' contract dates are the ones tested below.
            SqlA = SqlA & " Order by Roomcode,Arcarddoc"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlA, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlA, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SqlA, myConn)
            End Select
            mAdapter = New DataSet
            myAdapter.Fill(mAdapter, "Arcardhead")
            ' No matching card: the method warns, marks the call finished and returns. The Finally
            ' block still runs.
            If mAdapter.Tables("Arcardhead").Rows.Count = 0 Then
                mChkLoop = True
                MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If
            ' The TxtYear text is converted implicitly to Integer. Years below 2500 get 543 added,
            ' so 2024 becomes 2567, while 2567 is kept as it is.
            mYear = TxtYear.Text
            If mYear < 2500 Then : mYear = mYear + 543 : End If
            mDateR1 = mAdapter.Tables("Arcardhead").Rows(0).Item("Begindaycontract")
            mDateR2 = mAdapter.Tables("Arcardhead").Rows(0).Item("Enddaycontract")
            ' Builds the first day of the chosen month as a day/month/year string, so the parse
            ' relies on the current culture reading the day first. For month 5 and year 2567, both
            ' dates start as 01/05/2567.
            mDateV1 = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & mYear)
            mDateV2 = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & mYear)
            ' mDateV1 moves to the first day of the next month (01/06/2567 in the example), while
            ' mDateV2 stays on the first day of the chosen month.
            mDateV1 = mDateV1.AddMonths(1)
            ' And binds tighter than Or. So this reads as (Checkendday Y, contract starts before
            ' next month and ends after this month's first day) or (Checkendday N, contract starts
            ' before next month). Example: a contract from 15/05/2567 to 30/04/2568 with Y passes
            ' for May 2567. With an end of 30/04/2567 it fails, and the method ends without
            ' touching the grid.
            If mAdapter.Tables("Arcardhead").Rows(0).Item("Checkendday") = "Y" And mDateR1 < mDateV1 And mDateR2 > mDateV2 Or
               mAdapter.Tables("Arcardhead").Rows(0).Item("Checkendday") = "N" And mDateR1 < mDateV1 Then

                ' Every grid write below targets this row handle, which is captured before the
                ' card queries run.
                iRow = GridView.FocusedRowHandle
                ' Resolves the "CARDNO" placeholder to the room's active card number. If no row
                ' comes back, SeekDoc keeps the placeholder and the next query matches nothing.
                If SeekDoc = "CARDNO" Then
                    SqlA = "Select * From Arcardhead Where Roomcode='" & SqlText(mRoomcode) & "' "
                    SqlA = SqlA & " And Cardstatus='N' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlA
                        .Connection = myConn
                        mySqlDr = .ExecuteReader
                    End With
                    ' HasRows is tested after Read, so Item is only read when a row exists.
                    mySqlDr.Read()
                    If mySqlDr.HasRows = True Then
                        SeekDoc = mySqlDr.Item("Arcarddoc")
                    End If
                    mySqlDr.Close()
                End If
                ' Re-reads the card by document and room, leaving out water type 4. Unlike the
                ' first query, this one does not filter on Cardstatus.
                SqlA = "Select * From Arcardhead"
                SqlA = SqlA & " Where Arcarddoc='" & SqlText(SeekDoc) & "' "
                SqlA = SqlA & " And Roomcode='" & SqlText(mRoomcode) & "' "
                SqlA = SqlA & " And Watertype <> '4' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlA
                    .Connection = myConn
                    mySqlDr = .ExecuteReader
                End With
                ' A row here means the card exists and its water type is not 4. The reader is
                ' closed before the next command, because an open reader would block further
                ' commands on the same connection.
                mySqlDr.Read()
                If mySqlDr.HasRows = True Then
                    mySqlDr.Close()

                    ' Groups readings by end reading and room and sorts by the highest item number
                    ' first. The first row read therefore carries the end reading of the latest
                    ' item recorded for the card.
                    SqlA = "Select Max(Items) As Itemroom,Waterendno,Roomcode  From ArcardWater Where Arcarddoc='" & SqlText(SeekDoc) & "' "
                    ' The room filter is skipped only when mRoomcode itself is the literal
                    ' "CARDNO".
                    If mRoomcode <> "CARDNO" Then
                        SqlA = SqlA & " And Roomcode='" & SqlText(mRoomcode) & "' "
                    End If
                    SqlA = SqlA & " Group by Waterendno,Roomcode Order by  Max(Items) DESC "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlA
                        .Connection = myConn
                        mySqlDr = .ExecuteReader
                    End With
                    mySqlDr.Read()
                    If mySqlDr.HasRows = True Then
                        ' A previous reading exists. Its Waterendno becomes the old meter value,
                        ' and the new reading, units and rate are reset to zero.
                        GridView.SetRowCellValue(iRow, GridView.Columns("Roomcode"), mySqlDr.Item("Roomcode"))
                        GridView.SetRowCellValue(iRow, GridView.Columns("Arcarddoc"), SeekDoc)
                        GridView.SetRowCellValue(iRow, GridView.Columns("OldWatermeter"), mySqlDr.Item("Waterendno"))
                        GridView.SetRowCellValue(iRow, GridView.Columns("Watermeter"), 0.0)
                        GridView.SetRowCellValue(iRow, GridView.Columns("Watermeterunit"), 0.0)
                        GridView.SetRowCellValue(iRow, GridView.Columns("Waterrate"), 0.0)
                        mySqlDr.Close()

                        ' Fetches the active card again into a new DataSet to read its water type
                        ' and fixed rate.
                        SqlA = "Select * From Arcardhead Where Cardstatus='N' AND Arcarddoc='" & SqlText(SeekDoc) & "' "
                        SqlA = SqlA & " And Roomcode='" & SqlText(mRoomcode) & "' "

                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlA, myConn)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlA, myConn)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(SqlA, myConn)
                        End Select
                        mAdapter = New DataSet
                        myAdapter.Fill(mAdapter, "Arcardhead")
                        ' Types 1 and 3 start the amount at zero. Type 2 copies Waterfixrate as a
                        ' fixed charge.
                        If mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 1 Then
                            GridView.SetRowCellValue(iRow, GridView.Columns("Watermoney"), 0.0)
                        ElseIf mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 2 Then
                            GridView.SetRowCellValue(iRow, GridView.Columns("Watermoney"), mAdapter.Tables("Arcardhead").Rows(0).Item("Waterfixrate"))
                        ElseIf mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 3 Then
                            GridView.SetRowCellValue(iRow, GridView.Columns("Watermoney"), 0.0)
                        ElseIf mAdapter.Tables("Arcardhead").Rows(0).Item("Electrictype") = 4 Then
                            MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("OldElectricmeter"), 0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("cmeter"), 0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)
                            Exit Sub
                        End If

                        GridView.SetRowCellValue(iRow, GridView.Columns("Watertype"), mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype"))
                    Else
                        mySqlDr.Close()


                        ' No reading history for the card, so this falls back to the card head
                        ' itself, whose Waterbegin is used as the old meter value.
                        SqlA = "Select * From Arcardhead Where Arcarddoc='" & SqlText(SeekDoc) & "' "
                        If mRoomcode <> "CARDNO" Then
                            SqlA = SqlA & " And Roomcode='" & SqlText(mRoomcode) & "' "

                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = SqlA
                            .Connection = myConn
                            mySqlDr = .ExecuteReader
                        End With
                        mySqlDr.Read()
                        If mySqlDr.HasRows = True Then
                            GridView.SetRowCellValue(iRow, GridView.Columns("Roomcode"), mySqlDr.Item("Roomcode"))
                            GridView.SetRowCellValue(iRow, GridView.Columns("Arcarddoc"), SeekDoc)
                            GridView.SetRowCellValue(iRow, GridView.Columns("OldWatermeter"), mySqlDr.Item("Waterbegin"))
                            GridView.SetRowCellValue(iRow, GridView.Columns("Watermeter"), 0.0)
                            GridView.SetRowCellValue(iRow, GridView.Columns("Watermeterunit"), 0.0)
                            GridView.SetRowCellValue(iRow, GridView.Columns("Waterrate"), 0.0)
                            mySqlDr.Close()


                            SqlA = "Select * From Arcardhead Where Cardstatus='N' AND Arcarddoc='" & SqlText(SeekDoc) & "' "
                            SqlA = SqlA & " And Roomcode='" & SqlText(mRoomcode) & "' "

                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDb.OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SqlA, myConn)
                                Case 1
                                    myAdapter = New SqlClient.SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlA, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(SqlA, myConn)
                            End Select
                            mAdapter = New DataSet
                            myAdapter.Fill(mAdapter, "Arcardhead")
                            ' Same pricing as the branch above. Here type 4 is tested on
                            ' Watertype, and it clears the focused row's water columns before
                            ' returning.
                            If mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 1 Then
                                GridView.SetRowCellValue(iRow, GridView.Columns("Watermoney"), 0.0)
                            ElseIf mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 2 Then
                                GridView.SetRowCellValue(iRow, GridView.Columns("Watermoney"), mAdapter.Tables("Arcardhead").Rows(0).Item("Waterfixrate"))
                            ElseIf mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 3 Then
                                GridView.SetRowCellValue(iRow, GridView.Columns("Watermoney"), 0.0)
                            ElseIf mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype") = 4 Then
                                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                                GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                                GridView.SetFocusedRowCellValue(GridView.Columns("OldWatermeter"), 0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Watermeter"), 0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), 0.0)
                                Exit Sub
                            End If

                            GridView.SetRowCellValue(iRow, GridView.Columns("Watertype"), mAdapter.Tables("Arcardhead").Rows(0).Item("Watertype"))

                        End If
                        mySqlDr.Close()
                    End If
                Else
                    ' The card is missing or its water type is 4. The reader is closed and the
                    ' no-card warning is shown, and the duplicate check below still runs.
                    mySqlDr.Close()
                    MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If


                ' The duplicate check runs only for a non-empty room and when Chknight is "DChn".
                If mRoomcode <> "" Then

                    If Chknight = "DChn" Then
                        j = 0
                        ' Counts the grid rows holding this room code, the focused row included.
                        ' mArcarddoc holds a room code here, not a document.
                        For i = 0 To GridView.RowCount - 1
                            mArcarddoc = (GridView.GetRowCellValue(i, "Roomcode"))
                            If mArcarddoc = mRoomcode Then
                                j = j + 1
                                ' A second match means the room is already entered. For example,
                                ' with the room on rows 0 and 3, j reaches 2 at row 3, and the
                                ' focused row's water columns are cleared.
                                If j > 1 Then
                                    MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                                    GridView.SetFocusedRowCellValue(GridView.Columns("OldWatermeter"), 0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeter"), 0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermeterunit"), 0.0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Waterrate"), 0.0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Watermoney"), 0.0)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If

                End If

            End If

        Catch ex As Exception
            ' Any failure while opening, querying or updating the grid is shown as the exception
            ' text prefixed by mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every exit, including the Exit Sub paths inside the Try, so the connection
            ' is closed and mChkLoop returns to True.
            myConn.Close()
            mySqlDr.Close()
            mChkLoop = True
        End Try
    End Sub


End Class
