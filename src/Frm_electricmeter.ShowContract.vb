' Looks up an active card contract in Arcardhead for a card document and room. It checks that the
' contract period covers the month chosen in ComboMonth and TxtYear. If it does, it fills the
' focused GridView row with the previous meter reading and zeroed billing fields. The previous
' reading is the latest Arcardelectric entry for the document, or the contract's Electricbegin
' when no entries exist. Electrictype then sets the starting Electricmoney or rejects the card.
' Every query uses the form-level myConn, myCmd, myAdapter and mySqldr, which are recreated for
' the provider picked by myModule.myDatabasetype and closed in the Finally block.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.OleDB
Imports System.Data.SqlClient


Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid



Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Passing "CARDNO" as SeekDoc means the document number is not known and is taken from the
    ''' room's active card. Any other value is used directly as the Arcarddoc key. Setting Chknight
    ''' to "DChn" turns on the duplicate-document check at the end.
    ''' </summary>
    Private Sub ShowArcard(ByVal SeekDoc As String, ByVal mRoomcode As String, ByVal Chknight As String, ByVal Payitem As String)
        ' An empty document key returns at once, before mChkLoop is changed or any connection is
        ' opened.
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If

        ' mChkLoop stays False while the lookup runs. The Finally block sets it back to True on
        ' every way out, including Exit Sub and exceptions.
        mChkLoop = False

        ' Provider index 0 is OleDb, 1 is SQL Server and 2 is MySQL. The same index picks the
        ' adapter type below, so connection, command and adapter always come from one provider. An
        ' index outside 0 to 2 leaves myConn and myCmd as they were.
        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mSql As String = ""

        Try

            ' An already open shared connection is closed first so its connection string can be
            ' set again.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ''Criteria
            mSql = "Select * From Arcardhead Where Cardstatus='N' "
            ' With "CARDNO" only the room filter applies, so any active card on the room passes
            ' this first check.
            If SeekDoc <> "CARDNO" Then
                mSql += " And Arcarddoc = @Arcarddoc"
                mSql += " And Roomcode = @Roomcode"
            Else
                mSql += " And Roomcode = @Roomcode "
            End If
            mSql += " Order by Roomcode,Arcarddoc"
            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)

                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)

            End Select
            If SeekDoc <> "CARDNO" Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", SeekDoc)
            End If
            ' If(mRoomcode, "") binds an empty string instead of Nothing when no room code is
            ' given.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))
            Dim ds As New DataSet
            myAdapter.Fill(ds, "Arcardhead")
            ' With no active card, the method shows a warning and exits early. The Finally block
            ' still runs and closes the connection again.
            If ds.Tables("Arcardhead").Rows.Count = 0 Then
                mySqldr.Close()
                myConn.Close()
                mChkLoop = True
                MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If


            ''Check Beginday,Endday
            Dim mYear As Integer = CInt(TxtYear.Text)
            ' A year below 2500 gets 543 added, so both ways of typing the year end up on one
            ' scale. For example, 2023 becomes 2566, while 2566 stays as it is.
            If mYear < 2500 Then
                mYear = mYear + 543
            End If
            ' Only the first row of the result, ordered by Roomcode then Arcarddoc, is used for
            ' the period check.
            Dim mBeginday As Date = ds.Tables("Arcardhead").Rows(0).Item("Begindaycontract")
            Dim mEndday As Date = ds.Tables("Arcardhead").Rows(0).Item("Enddaycontract")
            ' Both bounds start as the first day of the selected month. CDate reads the string
            ' with the current culture, so this day-first layout depends on a day/month/year
            ' setting.
            Dim mBegincurrentday As Date = CDate("01/" & CInt(ComboMonth.Text) & "/" & mYear)
            Dim mEndcurrentday As Date = CDate("01/" & CInt(ComboMonth.Text) & "/" & mYear)

            ' The begin bound moves to the first of the next month. For month 3 and year 2566, the
            ' bounds become 01/04/2566 and 01/03/2566.
            mBegincurrentday = mBegincurrentday.AddMonths(1)

            ' With Checkendday "Y", the contract must start before the next month and end after
            ' the first of the selected month. With "N", only the start is checked. For month 3, a
            ' contract ending 28/02 of the same year fails under "Y" but passes under "N" if it
            ' started earlier. When the test fails, nothing is written and no message is shown.
            If (ds.Tables("Arcardhead").Rows(0).Item("Checkendday") = "Y" And mBeginday < mBegincurrentday And mEndday > mEndcurrentday) Or (ds.Tables("Arcardhead").Rows(0).Item("Checkendday") = "N" And mBeginday < mBegincurrentday) Then
                ' All values below are written to the row that had focus when the lookup started.
                Dim i As Integer = GridView.FocusedRowHandle
                ' The room's active card supplies the real document number. If the room has
                ' several, the first row the reader returns is used, since this query has no
                ' ordering.
                If SeekDoc = "CARDNO" Then

                    mSql = "Select * From Arcardhead Where Roomcode = @Roomcode "
                    mSql += " And Cardstatus='N' "


                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        SeekDoc = mySqldr.Item("Arcarddoc")
                    End If

                    mySqldr.Close()
                End If

                ' This query has no Cardstatus filter, so it only confirms that the document
                ' belongs to the room.
                mSql = "Select * From Arcardhead"
                mSql += " Where Arcarddoc = @Arcarddoc "
                mSql += " And Roomcode = @Roomcode "


                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", SeekDoc)
                    .Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()

                ' The reader is closed before the next query because the same command and
                ' connection are reused for it.
                If mySqldr.HasRows = True Then

                    mySqldr.Close()

                    ' Grouping by Electricendno and Roomcode and sorting by Max(Items) descending
                    ' puts the latest entry first, so the single Read below yields the last end
                    ' meter number. For example, entries 1, 2 and 3 with end numbers 100, 180 and
                    ' 250 return 250 first.
                    mSql = "Select Max(Items) As Itemroom,Roomcode,Electricendno  From Arcardelectric Where Arcarddoc = @Arcarddoc "
                    ' The room filter is dropped only when the room code itself is the literal
                    ' "CARDNO".
                    If mRoomcode <> "CARDNO" Then
                        mSql += " And Roomcode = @Roomcode "
                    End If

                    mSql += " Group by Electricendno,Roomcode Order by Max(Items) DESC"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Arcarddoc", SeekDoc)
                        If mRoomcode <> "CARDNO" Then
                            .Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))
                        End If
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        ' The old meter reading carries over from the last recorded end number.
                        ' The new reading, units, rate and money restart at zero so they can be
                        ' entered.
                        GridView.SetRowCellValue(i, GridView.Columns("Roomcode"), mRoomcode)
                        GridView.SetRowCellValue(i, GridView.Columns("Arcarddoc"), SeekDoc)
                        GridView.SetRowCellValue(i, GridView.Columns("OldElectricmeter"), mySqldr.Item("Electricendno"))
                        GridView.SetRowCellValue(i, GridView.Columns("Electricmeter"), 0)
                        GridView.SetRowCellValue(i, GridView.Columns("Electricmeterunit"), 0.0)
                        GridView.SetRowCellValue(i, GridView.Columns("Electricrate"), 0.0)
                        GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), 0.0)

                        mySqldr.Close()

                        ' The card is read again with Cardstatus='N' to get its billing settings.
                        ' Rows(0) relies on the earlier active-card check for this document and
                        ' room.
                        mSql = "Select * From Arcardhead Where Cardstatus='N' AND Arcarddoc = @Arcarddoc "
                        mSql += " And Roomcode = @Roomcode "


                        Select Case myModule.myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter()
                                myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter()
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                            Case 2
                                myAdapter = New MySqlClient.MySqlDataAdapter()
                                myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)

                        End Select
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", SeekDoc)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))

                        ds = New DataSet
                        myAdapter.Fill(ds, "Arcardhead")

                        ' Electrictype 1 and 3 start Electricmoney at zero, 2 puts Electricfixrate
                        ' into it, and 4 rejects the card.
                        If ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 1 Then
                            GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), 0.0)
                        ElseIf ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 2 Then
                            GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), ds.Tables("Arcardhead").Rows(0).Item("Electricfixrate"))
                        ElseIf ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 3 Then
                            GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), 0.0)
                        ElseIf ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 4 Then
                            ' For type 4, the row is blanked through SetFocusedRowCellValue and
                            ' the method exits without storing Electrictype.
                            MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                            GridView.SetFocusedRowCellValue(GridView.Columns("OldElectricmeter"), 0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                            GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)
                            Exit Sub
                        End If
                        ' Any type other than 4 is recorded in the row's Electrictype column.
                        GridView.SetRowCellValue(i, GridView.Columns("Electrictype"), ds.Tables("Arcardhead").Rows(0).Item("Electrictype"))
                    Else
                        ' No Arcardelectric rows for the document means no reading has been taken
                        ' yet.
                        mySqldr.Close()
                        mSql = "Select * From Arcardhead Where Arcarddoc = @Arcarddoc "
                        If mRoomcode <> "CARDNO" Then
                            mSql += " And Roomcode = @Roomcode "

                        End If

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Arcarddoc", SeekDoc)
                            If mRoomcode <> "CARDNO" Then
                                .Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))
                            End If
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()

                        If mySqldr.HasRows = True Then
                            GridView.SetRowCellValue(i, GridView.Columns("Roomcode"), mySqldr.Item("Roomcode"))
                            GridView.SetRowCellValue(i, GridView.Columns("Arcarddoc"), SeekDoc)
                            ' Without history, the old reading is the contract's starting meter
                            ' number, Electricbegin. Roomcode comes from the card record rather
                            ' than from the argument.
                            GridView.SetRowCellValue(i, GridView.Columns("OldElectricmeter"), mySqldr.Item("Electricbegin"))
                            GridView.SetRowCellValue(i, GridView.Columns("Electricmeter"), 0)
                            GridView.SetRowCellValue(i, GridView.Columns("Electricmeterunit"), 0.0)
                            GridView.SetRowCellValue(i, GridView.Columns("Electricrate"), 0.0)
                            GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), 0.0)
                            mySqldr.Close()

                            ' This is the same settings lookup and Electrictype handling as in the
                            ' branch above, applied to a card with no meter history.
                            mSql = "Select * From Arcardhead Where Cardstatus='N' AND Arcarddoc = @Arcarddoc "
                            mSql += " And Roomcode = @Roomcode "


                            Select Case myModule.myDatabasetype
                                Case 0
                                    myAdapter = New OleDb.OleDbDataAdapter()
                                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                                Case 1
                                    myAdapter = New SqlClient.SqlDataAdapter()
                                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                                Case 2
                                    myAdapter = New MySqlClient.MySqlDataAdapter()
                                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)

                            End Select
                            myAdapter.SelectCommand.Parameters.AddWithValue("@Arcarddoc", SeekDoc)
                            myAdapter.SelectCommand.Parameters.AddWithValue("@Roomcode", If(mRoomcode, ""))

                            ds = New DataSet
                            myAdapter.Fill(ds, "Arcardhead")

                            If ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 1 Then
                                GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), 0.0)
                            ElseIf ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 2 Then
                                GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), ds.Tables("Arcardhead").Rows(0).Item("Electricfixrate"))
                            ElseIf ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 3 Then
                                GridView.SetRowCellValue(i, GridView.Columns("Electricmoney"), 0.0)
                            ElseIf ds.Tables("Arcardhead").Rows(0).Item("Electrictype") = 4 Then
                                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                                GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                                GridView.SetFocusedRowCellValue(GridView.Columns("OldElectricmeter"), 0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                                GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)
                                Exit Sub
                            End If
                            GridView.SetRowCellValue(i, GridView.Columns("Electrictype"), ds.Tables("Arcardhead").Rows(0).Item("Electrictype"))
                        End If
                        mySqldr.Close()
                    End If

                Else
                    ' The card was not found for this document and room, so a warning is shown and
                    ' the row is left unchanged. The duplicate check below still runs.
                    mySqldr.Close()
                    MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If


                ' The duplicate check needs a non-empty room code and Chknight set to "DChn".
                If mRoomcode <> "" Then
                    If Chknight = "DChn" Then
                        Dim mCount As Integer = 0
                        For j As Integer = 0 To GridView.RowCount - 1

                            Dim mRoom As String = GridView.GetRowCellValue(j, "Arcarddoc")
                            ' The focused row already holds SeekDoc, so it counts once. A second
                            ' grid row with the same Arcarddoc raises the count to 2, which shows
                            ' the duplicate warning and blanks the focused row.
                            If mRoom = SeekDoc Then
                                mCount = mCount + 1
                                If mCount > 1 Then
                                    MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Roomcode"), "")
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Arcarddoc"), "")
                                    GridView.SetFocusedRowCellValue(GridView.Columns("OldElectricmeter"), 0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeter"), 0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmeterunit"), 0.0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricrate"), 0.0)
                                    GridView.SetFocusedRowCellValue(GridView.Columns("Electricmoney"), 0.0)

                                    Exit Sub
                                End If
                            End If


                        Next
                    End If

                End If

            End If
        Catch ex As Exception
            ' Any failure, such as a non-numeric year or month, a missing column or a database
            ' error, is shown with mErrorMsg, and the method then returns normally.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Closes the reader and connection shared with the rest of the form, so the next call
            ' starts with both closed.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub

End Class
