' Rebuilds the water-meter grid for one month. It first confirms that the given payment item has
' saved detail rows. It then checks each card with Cardstatus 'N' and adds one row per room whose
' contract overlaps the month chosen in TxtYear and ComboMonth. The connection, command, adapter
' and reader are form-level fields picked by myDatabasetype, so every query shares one open
' connection and each reader is closed before the next command runs. A room's row comes from the
' month's saved detail if there is one, otherwise from the latest Arcardwater end reading,
' otherwise from the card's Waterbegin value.
Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

#Region "ShowWaterRefreshRoom"
    ''' <summary>
    ''' SeekDoc only gates the rebuild: if no Watermeterdetail row carries it as Payitem, the method
    ''' returns and the grid is left untouched, while the rows actually built are keyed by the year
    ''' and month controls.
    ''' </summary>
    Private Sub ShowWaterRefreshroom(ByVal SeekDoc As String)
        Dim ds As DataSet
        Dim sSql As String = String.Empty
        Dim myOledr As OleDb.OleDbDataReader
        Dim mySqlDatareader As SqlClient.SqlDataReader
        Dim myMysqldr As MySql.Data.MySqlClient.MySqlDataReader
        Dim myDsDetail As DataSet
        Dim myRow As DataRow
        Dim iRow As Integer
        Dim myDateBegin As Date
        Dim myDateFinish As Date
        Dim myDateRead As Date
        Dim myDateContractEnd As Date
        Dim myYear As Integer
        Dim myMonth As Integer
        Dim myWaterItem As Integer

        'Check Input
        If SeekDoc.Length = 0 Then Exit Sub

        ' mChkLoop stays False through the rebuild, including after an early return or an
        ' exception, and becomes True only at the end of a successful run.
        mChkLoop = False

        'Select Case myDatabasetype
        Select Case myDatabasetype
            ' Codes 0, 1 and 2 pick OleDb, SqlClient and MySql objects; any other value creates
            ' nothing here, leaving myConn and myCmd as they already were.
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        sSql = ""
        Try
            'Pay Detail
            With myConn
                ' An open connection is closed first because ConnectionString can only be
                ' reassigned while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            'Check 
            sSql = ""
            sSql = "Select * From Watermeterdetail Where Payitem=@Payitem Order By Roomcode"

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                Case Is = 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
            End Select
            ' OleDb binds parameters by position rather than by name, so every query here adds its
            ' parameters in the order the placeholders appear in the SQL text.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Payitem", SeekDoc)
            ds = New DataSet
            myAdapter.Fill(ds, "Watermeterdetail")

            ' With no saved detail for SeekDoc, the connection is closed and the previous grid
            ' contents remain.
            If ds.Tables("Watermeterdetail").Rows.Count = 0 Then
                myConn.Close()
                Exit Sub
            End If

            sSql = ""
            ' The table this fills, with every Watermeterdetail column plus a Watertype column
            ' taken from Roomcode, is the one the loop below appends rooms to and that is finally
            ' bound to the grid.
            sSql = "Select Watermeterdetail.*, Roomcode As Watertype  From Watermeterdetail Where Payitem='XXXXBLANKXXX' "

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                Case Is = 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
            End Select
            myDsDetail = New DataSet
            myAdapter.Fill(myDsDetail, "Watermeterdetail")

            sSql = ""
            ' Cards come ordered by room, then card document, so appended grid rows follow that
            ' order after whatever rows the previous fill returned.
            sSql = "Select * From Arcardhead Where Cardstatus='N' Order by Roomcode,Arcarddoc"
            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                Case Is = 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Arcardhead")

            'Check Each Room That has End Date is Null And Water Data
            For iRow = 0 To ds.Tables("Arcardhead").Rows.Count - 1

                'Check 
                sSql = ""
                ' Re-reads the same card with Watertype '4' excluded, so a card of that type
                ' returns no row and gets no grid line.
                sSql = "Select * From Arcardhead"
                sSql = sSql & " Where Arcarddoc=@Arcarddoc "
                sSql = sSql & " And Roomcode=@Roomcode "
                sSql = sSql & " And Watertype <> '4'"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc"))
                    .Parameters.AddWithValue("@Roomcode", ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode"))
                    ' mySqldr is one shared reader field, and every branch closes it before the
                    ' next ExecuteReader, because SqlClient without multiple active result sets
                    ' and MySql refuse a new reader while one is still open on the connection.
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then

                    'Check Year Format Thai Or Eng
                    mySqldr.Close()
                    ' Years below 2500 are taken as Western and shifted to the Thai Buddhist era
                    ' by adding 543, so 2024 becomes 2567 and 2567 is kept; non-numeric text makes
                    ' CInt throw into the Catch.
                    myYear = CInt(TxtYear.Text)
                    If myYear < 2500 Then myYear = myYear + 543

                    myDateBegin = CDate(ds.Tables("Arcardhead").Rows(iRow).Item("Begindaycontract"))
                    ' Both contract dates are converted before Checkendday is looked at. A null
                    ' end date is taken as the earliest date, so such a row only passes when
                    ' Checkendday is "N".
                    If IsDBNull(ds.Tables("Arcardhead").Rows(iRow).Item("Enddaycontract")) Then
                        myDateContractEnd = Date.MinValue
                    Else
                        myDateContractEnd = CDate(ds.Tables("Arcardhead").Rows(iRow).Item("Enddaycontract"))
                    End If

                    ' Both dates are built as the first of the selected month in day/month/year
                    ' order, so parsing relies on the current culture reading it that way; month 3
                    ' with year 2567 gives 1 March 2567 for both.
                    myDateRead = CDate("01/" & CInt(ComboMonth.Text) & "/" & myYear)
                    myDateFinish = CDate("01/" & CInt(ComboMonth.Text) & "/" & myYear)

                    ' myDateRead moves to the first day of the next month (1 April in that
                    ' example) while myDateFinish stays on the first of the selected month; a
                    ' December selection rolls into January of the following year.
                    myDateRead = myDateRead.AddMonths(1)

                    ' And binds tighter than Or, so this reads as (Checkendday "Y", begins before
                    ' next month and ends after the month's first day) or (Checkendday "N" and
                    ' begins before next month); for March 2567 a contract from 15 March
                    ' qualifies, one from 1 April never does, and with "Y" one ending exactly 1
                    ' March is dropped.
                    If ds.Tables("Arcardhead").Rows(iRow).Item("Checkendday") = "Y" And myDateBegin < myDateRead And myDateContractEnd > myDateFinish _
                        Or ds.Tables("Arcardhead").Rows(iRow).Item("Checkendday") = "N" And myDateBegin < myDateRead _
                        Then

                        'Get Begin Water Meter 
                        'Check 
                        sSql = ""
                        ' Max(Items) finds the newest Arcardwater entry for this card and room; a
                        ' null maximum, meaning no entries, leaves myWaterItem at 0.
                        sSql = "Select Max(Items) As Itemroom  From Arcardwater "
                        sSql = sSql & " Where Arcarddoc=@Arcarddoc "
                        sSql = sSql & " And Roomcode=@Roomcode "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sSql
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Arcarddoc", ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc"))
                            .Parameters.AddWithValue("@Roomcode", ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode"))
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            myWaterItem = 0
                            If Not IsDBNull(mySqldr.Item("Itemroom")) Then myWaterItem = mySqldr.Item("Itemroom")
                            mySqldr.Close()

                            sSql = ""
                            sSql = "Select * From Watermeterdetail "
                            sSql = sSql & " Where Arcarddoc=@Arcarddoc "
                            sSql = sSql & " And Roomcode=@Roomcode "
                            sSql = sSql & " And Payitem=@Payitem "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sSql
                                .Connection = myConn
                                .Parameters.Clear()
                                .Parameters.AddWithValue("@Arcarddoc", ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc"))
                                .Parameters.AddWithValue("@Roomcode", ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode"))
                                ' Payitem is the raw year text, a dash and the first two
                                ' characters of the month combo, such as "2567-03"; it uses
                                ' TxtYear.Text as typed, not the 543-adjusted year, so a Western
                                ' year gives "2024-03".
                                .Parameters.AddWithValue("@Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()

                            ' A detail row already saved for this card, room and month is copied
                            ' as is, so the grid shows the stored readings, units, rate and money
                            ' rather than fresh defaults.
                            If mySqldr.HasRows = True Then

                                myRow = myDsDetail.Tables("Watermeterdetail").NewRow()
                                myRow("Roomcode") = ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode")
                                myRow("Arcarddoc") = ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc")
                                myRow("OldWatermeter") = mySqldr.Item("OldWatermeter")
                                myRow("Watermeter") = mySqldr.Item("Watermeter")
                                myRow("Watermeterunit") = mySqldr.Item("Watermeterunit")
                                myRow("Waterrate") = mySqldr.Item("Waterrate")
                                myRow("Watermoney") = mySqldr.Item("Watermoney")
                                myRow("Watertype") = ds.Tables("Arcardhead").Rows(iRow).Item("Watertype")
                                myDsDetail.Tables("Watermeterdetail").Rows.Add(myRow)

                            Else
                                ' With no saved row, the opening reading is looked up in the
                                ' Arcardwater entry whose Items equals the maximum found above.
                                mySqldr.Close()

                                'Get Book Water Meter
                                sSql = ""
                                sSql = "Select Waterendno From Arcardwater"
                                sSql = sSql & " Where Arcarddoc=@Arcarddoc "
                                sSql = sSql & " And Roomcode=@Roomcode "
                                sSql = sSql & " And Items=@Items"

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = sSql
                                    .Connection = myConn
                                    .Parameters.Clear()
                                    .Parameters.AddWithValue("@Arcarddoc", ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc"))
                                    .Parameters.AddWithValue("@Roomcode", ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode"))
                                    ' When myWaterItem is 0 this only matches an entry whose Items
                                    ' is 0, otherwise the Waterbegin branch below applies.
                                    .Parameters.AddWithValue("@Items", myWaterItem)
                                    mySqldr = .ExecuteReader
                                End With

                                mySqldr.Read()
                                If mySqldr.HasRows = True Then

                                    myRow = myDsDetail.Tables("Watermeterdetail").NewRow()
                                    myRow("Roomcode") = ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode")
                                    myRow("Arcarddoc") = ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc")
                                    ' The previous end reading becomes this month's old reading,
                                    ' while the current reading, units and rate start at zero.
                                    myRow("OldWatermeter") = mySqldr.Item("Waterendno")
                                    myRow("Watermeter") = 0.0
                                    myRow("Watermeterunit") = 0.0
                                    myRow("Waterrate") = 0.0
                                    ' Watertype 2 charges the card's Waterfixrate, types 1 and 3
                                    ' start at zero, and any other type leaves Watermoney
                                    ' unassigned on the new row.
                                    If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 1 Then
                                        myRow("Watermoney") = 0.0
                                    Else
                                        If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 2 Then
                                            myRow("Watermoney") = ds.Tables("Arcardhead").Rows(iRow).Item("Waterfixrate")
                                        Else
                                            If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 3 Then
                                                myRow("Watermoney") = 0.0
                                            End If
                                        End If
                                    End If
                                    myRow("Watertype") = ds.Tables("Arcardhead").Rows(iRow).Item("Watertype")
                                    myDsDetail.Tables("Watermeterdetail").Rows.Add(myRow)
                                Else
                                    ' No matching Arcardwater entry, so the card's Waterbegin
                                    ' value serves as the old reading, with the same Watertype
                                    ' rules for the money.
                                    myRow = myDsDetail.Tables("Watermeterdetail").NewRow()
                                    myRow("Roomcode") = ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode")
                                    myRow("Arcarddoc") = ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc")
                                    myRow("OldWatermeter") = ds.Tables("Arcardhead").Rows(iRow).Item("Waterbegin")
                                    myRow("Watermeter") = 0.0
                                    myRow("Watermeterunit") = 0.0
                                    myRow("Waterrate") = 0.0
                                    If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 1 Then
                                        myRow("Watermoney") = 0.0
                                    Else
                                        If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 2 Then
                                            myRow("Watermoney") = ds.Tables("Arcardhead").Rows(iRow).Item("Waterfixrate")
                                        Else
                                            If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 3 Then
                                                myRow("Watermoney") = 0.0
                                            End If
                                        End If
                                    End If
                                    myRow("Watertype") = ds.Tables("Arcardhead").Rows(iRow).Item("Watertype")
                                    myDsDetail.Tables("Watermeterdetail").Rows.Add(myRow)
                                End If
                            End If
                            mySqldr.Close()

                        Else

                            ' Fallback when the Max query yields no row: the grid row is built
                            ' from Waterbegin exactly as in the branch above.
                            mySqldr.Close()

                            myRow = myDsDetail.Tables("Watermeterdetail").NewRow()
                            myRow("Roomcode") = ds.Tables("Arcardhead").Rows(iRow).Item("Roomcode")
                            myRow("Arcarddoc") = ds.Tables("Arcardhead").Rows(iRow).Item("Arcarddoc")
                            myRow("OldWatermeter") = ds.Tables("Arcardhead").Rows(iRow).Item("Waterbegin")
                            myRow("Watermeter") = 0.0
                            myRow("Watermeterunit") = 0.0
                            myRow("Waterrate") = 0.0
                            If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 1 Then
                                myRow("Watermoney") = 0.0
                            Else
                                If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 2 Then
                                    myRow("Watermoney") = ds.Tables("Arcardhead").Rows(iRow).Item("Waterfixrate")
                                Else
                                    If ds.Tables("Arcardhead").Rows(iRow).Item("Watertype") = 3 Then
                                        myRow("Watermoney") = 0.0
                                    End If
                                End If
                            End If
                            myRow("Watertype") = ds.Tables("Arcardhead").Rows(iRow).Item("Watertype")
                            myDsDetail.Tables("Watermeterdetail").Rows.Add(myRow)
                        End If
                        mySqldr.Close()
                    End If
                End If
                ' Closing an already closed reader has no effect, so these repeated Close calls
                ' leave the reader closed on every path before the next card is queried.
                mySqldr.Close()
            Next

            'ALL OK
            GridControl.DataSource = myDsDetail.Tables("Watermeterdetail")
            myConn.Close()

            'Set Grid
            SetGrid()
            ' Reached only when every query, the grid binding and SetGrid have all succeeded.
            mChkLoop = True

        Catch ex As Exception
            ' Any failure in the queries, date conversions or row building lands here: the message
            ' is prefixed with mErrorMsg, the connection closes, mChkLoop stays False, and rows
            ' appended so far are not shown unless the table was already bound.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
