' Loads one month's electricity meter sheet into the form: the header fields from
' Electricmeterhead and a grid of per-room meter rows. ShowElectricRefresh opens one connection of
' the provider picked by myDatabasetype. Every query reuses the shared myConn, myCmd, mySqldr and
' myAdapter, so each reader is closed before the next ExecuteReader. When no detail rows are saved
' for the month, it builds a row for each qualifying card in Arcardhead; when rows exist, it
' rebuilds the grid from all cards, using saved values where present. AddFreshRow makes the
' unsaved rows, and QueryParamMark with AddQueryParam keep placeholders and parameters matched to
' the provider.
Imports MySql.Data

Partial Public Class Frm_electricmeter
    Inherits Form

    ''' <summary>
    ''' SeekDoc is the Payitem key of the detail rows, and an empty value returns at once with the
    ''' form untouched. The header lookup and the per-card saved-row lookup build Payitem from
    ''' TxtYear and ComboMonth instead, so the two agree only when SeekDoc holds that same
    ''' year-month text.
    ''' </summary>
    Private Sub ShowElectricRefresh(ByVal SeekDoc As String)
        Dim myDs As DataSet, myDs2 As DataSet
        Dim mySDr As OleDb.OleDbDataReader
        Dim mySDr2 As SqlClient.SqlDataReader
        Dim mySDr3 As MySqlClient.MySqlDataReader
        Dim mySql As String, mySqlh As String
        Dim mydr As DataRow

        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        ' mChkLoop stays False during the whole load and becomes True only at the end of a
        ' successful run; after an exception it is left False.
        mChkLoop = False
        ' 0 picks OleDb, 1 SqlClient and 2 MySQL; any other value creates nothing, and myConn and
        ' myCmd keep whatever objects they already hold.
        Select Case myDatabasetype
            'Access
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                'Sql
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                'MySql
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        mySql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            ' myCmd is reused for every query, so its parameters are cleared first; leftovers
            ' would be sent with the next command.
            myCmd.Parameters.Clear()
            ' Payitem is the year text, a dash and the first two characters of ComboMonth, so year
            ' "2567" and month "03" give "2567-03".
            mySql = "Select * From Electricmeterhead Where Payitem=" & QueryParamMark("Payitem") & " "
            AddQueryParam(myCmd, "Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
            With myCmd
                .CommandType = CommandType.Text : .CommandText = mySql
                .Connection = myConn : mySqldr = .ExecuteReader
            End With
            ' Read runs before HasRows is tested, and only the first returned row's values are
            ' used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A saved header puts the form title in Edit mode and fills the date, person and
                ' comment fields from that header.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersontitle.Text = mySqldr.Item("Persontitle")
                TxtPersonname.Text = mySqldr.Item("Personname")
                TxtComments.Text = mySqldr.Item("Comments")
            Else
                ' With no header for the month the form is in Add mode, and the person fields
                ' default to the Personcode row of myUserCode; if that row is missing they keep
                ' their current text.
                Me.Text = SetMode(mFormtext, "Add")
                mySqldr.Close()
                myCmd.Parameters.Clear()
                mySql = "Select * From Personcode Where Personcode=" & QueryParamMark("Personcode")
                AddQueryParam(myCmd, "Personcode", myUserCode)
                With myCmd
                    .CommandType = CommandType.Text : .CommandText = mySql
                    .Connection = myConn : mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mySqlh = ""
                If mySqldr.HasRows = True Then
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                    TxtPersontitle.Text = mySqldr.Item("Persontitle")
                    TxtPersonname.Text = mySqldr.Item("Personname")
                End If
                mySqldr.Close()
                TxtComments.Text = ""
            End If
            ' This Close also covers the Edit branch, which left its reader open.
            mySqldr.Close()

            ' Detail rows are keyed by SeekDoc and sorted by Roomcode, which sets the grid's
            ' order.
            mySql = "Select * From Electricmeterdetail Where Payitem=" & QueryParamMark("Payitem") & " Order By Roomcode "
            ' Each provider needs its own adapter type; the command is built on the already open
            ' myConn, so Fill leaves the connection open for the queries that follow.
            Select Case myDatabasetype
                'Ms Access
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    'Ms Sql
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    'Mysql
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' The parameter goes on the adapter's own SelectCommand, not on myCmd.
            AddQueryParam(myAdapter.SelectCommand, "Payitem", SeekDoc)
            myDs = New DataSet
            myAdapter.Fill(myDs, "Electricmeterdetail")
            GridControl.DataSource = myDs.Tables("Electricmeterdetail")
            ' Zero saved detail rows means a new sheet for this month.
            If myDs.Tables("Electricmeterdetail").Rows.Count = 0 Then
                ' This query supplies the grid table's columns: every Electricmeterdetail column
                ' plus Electrictype, aliased from Roomcode so the column exists. The loop below
                ' adds the rows and takes Electrictype from each card.
                mySql = "Select Electricmeterdetail.*,Roomcode As Electrictype From Electricmeterdetail Where Payitem='XXXXBLANKXXX' "
                Select Case myDatabasetype
                    'Ms Access
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                        'Ms Sql
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                        'Mysql
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                myDs2 = New DataSet
                myAdapter.Fill(myDs2, "Electricmeterdetail")
                ' Only cards with Cardstatus N are candidates on a new sheet, walked in Roomcode
                ' then Arcarddoc order, which becomes the grid order.
                mySql = "Select * From Arcardhead Where Cardstatus='" & "N" & "' Order by Roomcode,Arcarddoc"
                Select Case myDatabasetype
                    'Ms Access
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                        'Ms Sql
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                        'Mysql
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "Arcardhead")
                For myR As Integer = 0 To myDs.Tables("Arcardhead").Rows.Count - 1
                    Dim Begin_Year As Integer, Begin_Month As DateTime, Begin_Day As DateTime
                    Dim End_Month As DateTime, End_Day As DateTime
                    Dim end_now As DateTime
                    Dim electricitem As String
                    ' For each card the steps are: confirm its Electrictype is not 4, test its
                    ' contract against the month, then find the previous meter reading.
                    myCmd.Parameters.Clear()
                    mySql = "Select * From Arcardhead"
                    mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                    mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                    ' Cards with Electrictype 4 get no row on a new sheet; this reader serves only
                    ' as an existence test.
                    mySql = mySql & " And Electrictype <> '4'"
                    AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                    AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                    With myCmd
                        .CommandType = CommandType.Text : .CommandText = mySql
                        .Connection = myConn : mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' The reader is closed before anything else runs on myConn, because the
                    ' connection carries one open reader at a time.
                    If mySqldr.HasRows = True Then
                        mySqldr.Close()
                        ' Years below 2500 get 543 added, so "2024" becomes 2567; "2567" is used
                        ' unchanged. CInt fails on non-numeric year text, which lands in the
                        ' Catch.
                        Begin_Year = CInt(TxtYear.Text)
                        If Begin_Year < 2500 Then
                            Begin_Year = Begin_Year + 543
                        End If
                        Begin_Day = CDate(myDs.Tables("Arcardhead").Rows(myR).Item("Begindaycontract"))
                        electricitem = myDs.Tables("Arcardhead").Rows(myR).Item("Beginpayitem")
                        Begin_Month = CDate("01" & "/" & CStr(CInt(Mid(electricitem, 6, 2))) & "/" & Mid(electricitem, 1, 4))
                        End_Day = CDate(myDs.Tables("Arcardhead").Rows(myR).Item("Enddaycontract"))
                        ' end_now is the first day of the chosen month and End_Month becomes the
                        ' first day of the next month. The text is day/month/year and CDate reads
                        ' it under the current culture; ComboMonth.Text must convert with CInt.
                        End_Month = CDate("01" & "/" & CStr(CInt(ComboMonth.Text)) & "/" & Begin_Year)
                        end_now = CDate("01" & "/" & CStr(CInt(ComboMonth.Text)) & "/" & CStr(Begin_Year))
                        ' With month 3 and year 2567, end_now is 1 March and End_Month 1 April.
                        ' Checkendday Y needs the contract to begin before 1 April and end after 1
                        ' March, so an end on 1 March itself excludes the card. With N only the
                        ' start is tested. Any other Checkendday value excludes the card.
                        End_Month = End_Month.AddMonths(1)
                        'Check Card in Month!!
                        If (myDs.Tables("Arcardhead").Rows(myR).Item("Checkendday") = "Y" And Begin_Day < End_Month And End_Day > end_now) Or (myDs.Tables("Arcardhead").Rows(myR).Item("Checkendday") = "N" And Begin_Day < End_Month) Then
                            ' Max(Items) finds the card's latest Arcardelectric entry. An
                            ' aggregate without Group By returns one row even with no entries, so
                            ' an empty history yields Null and ItemNo stays 0.
                            myCmd.Parameters.Clear()
                            mySql = "Select Max(Items) As Itemroom  From Arcardelectric "
                            mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                            mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                            AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                            AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                            With myCmd
                                .CommandType = CommandType.Text : .CommandText = mySql
                                .Connection = myConn : mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                Dim ItemNo As Integer = 0
                                If Not IsDBNull(mySqldr.Item("Itemroom")) Then
                                    ItemNo = mySqldr.Item("Itemroom")
                                End If
                                mySqldr.Close()
                                myCmd.Parameters.Clear()
                                mySql = "Select * From Arcardelectric "
                                mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                                mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                                ' With ItemNo 0 from a Null maximum, this lookup finds a row only
                                ' if an entry has Items 0.
                                mySql = mySql & " And Items=" & ItemNo & " "
                                AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                                AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                                With myCmd
                                    .CommandType = CommandType.Text : .CommandText = mySql
                                    .Connection = myConn : mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    ' A latest entry exists, so its Electricendno becomes the new
                                    ' row's previous reading.
                                    AddFreshRow(myDs2.Tables("Electricmeterdetail"), myDs.Tables("Arcardhead").Rows(myR), mySqldr.Item("Electricendno"))
                                Else
                                    ' No matching entry: the card's Electricbegin is used as the
                                    ' previous reading, but only if the card still has Cardstatus
                                    ' N; otherwise no row is added for it.
                                    mySqldr.Close()
                                    myCmd.Parameters.Clear()
                                    mySql = "Select * From Arcardhead Where Cardstatus='" & "N" & "' "
                                    mySql = mySql & " And Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                                    mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                                    AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                                    AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                                    With myCmd
                                        .CommandType = CommandType.Text : .CommandText = mySql
                                        .Connection = myConn : mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        AddFreshRow(myDs2.Tables("Electricmeterdetail"), myDs.Tables("Arcardhead").Rows(myR), myDs.Tables("Arcardhead").Rows(myR).Item("Electricbegin"))
                                    End If
                                End If
                                mySqldr.Close()
                            Else
                                ' Reached only when the Max query returns no row at all; the
                                ' card's Electricbegin is the previous reading.
                                AddFreshRow(myDs2.Tables("Electricmeterdetail"), myDs.Tables("Arcardhead").Rows(myR), myDs.Tables("Arcardhead").Rows(myR).Item("Electricbegin"))
                            End If
                            mySqldr.Close()

                        End If

                    End If
                    mySqldr.Close()
                Next
                ' The grid now shows the built rows; nothing is written to the database here.
                GridControl.DataSource = myDs2.Tables("Electricmeterdetail")
            Else
                ' For a saved sheet, every card is checked again. Those with a saved detail row for
                ' this month carry the saved values and the card's current Electrictype; active
                ' cards without one get a fresh row.
                If myDs.Tables("Electricmeterdetail").Rows.Count > 0 Then
                    GridControl.DataSource = myDs.Tables("Electricmeterdetail")
                    ' Same column shape as for a new sheet, so saved and fresh rows share one
                    ' table with Electrictype.
                    mySql = "Select Electricmeterdetail.*, Roomcode As Electrictype From Electricmeterdetail Where Payitem='XXXXBLANKXXX' "
                    Select Case myDatabasetype
                        'Ms Access
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                            'Ms Sql
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                            'Mysql
                        Case 2
                            myAdapter = New MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
                    End Select
                    myDs2 = New DataSet
                    myAdapter.Fill(myDs2, "Electricmeterdetail")
                    ' Every card is read here, whatever its Cardstatus or Electrictype, so a card
                    ' with a saved row this month still appears after it is closed.
                    mySql = "Select * From Arcardhead Order by Roomcode,Arcarddoc"
                    Select Case myDatabasetype
                        'Ms Access
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                            'Ms Sql
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                            'Mysql
                        Case 2
                            myAdapter = New MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
                    End Select
                    myDs = New DataSet
                    myAdapter.Fill(myDs, "Arcardhead")
                    For myR As Integer = 0 To myDs.Tables("Arcardhead").Rows.Count - 1
                        Dim Begin_Year As Integer, Begin_Day As DateTime
                        Dim End_Month As DateTime, End_Day As DateTime
                        Dim end_now As DateTime
                        ' Unlike the new-sheet loop, this existence test has no Electrictype
                        ' filter; type 4 is checked only for cards without a saved row.
                        myCmd.Parameters.Clear()
                        mySql = "Select * From Arcardhead"
                        mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                        mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                        AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                        AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                        With myCmd
                            .CommandType = CommandType.Text : .CommandText = mySql
                            .Connection = myConn : mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            mySqldr.Close()
                            Begin_Year = CInt(TxtYear.Text)
                            If Begin_Year < 2500 Then
                                Begin_Year = Begin_Year + 543
                            End If
                            Begin_Day = CDate(myDs.Tables("Arcardhead").Rows(myR).Item("Begindaycontract"))
                            End_Day = CDate(myDs.Tables("Arcardhead").Rows(myR).Item("Enddaycontract"))
                            End_Month = CDate("01" & "/" & CStr(CInt(ComboMonth.Text)) & "/" & Begin_Year)
                            end_now = CDate("01" & "/" & CStr(CInt(ComboMonth.Text)) & "/" & CStr(Begin_Year))
                            End_Month = End_Month.AddMonths(1)
                            'Check Card in Month!!
                            If (myDs.Tables("Arcardhead").Rows(myR).Item("Checkendday") = "Y" And Begin_Day < End_Month And End_Day > end_now) Or (myDs.Tables("Arcardhead").Rows(myR).Item("Checkendday") = "N" And Begin_Day < End_Month) Then
                                myCmd.Parameters.Clear()
                                mySql = "Select Max(Items) As Itemroom  From Arcardelectric "
                                mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                                mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                                AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                                AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                                With myCmd
                                    .CommandType = CommandType.Text : .CommandText = mySql
                                    .Connection = myConn : mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    ' ItemNo is kept for the Arcardelectric lookup used when the
                                    ' card has no saved row this month.
                                    Dim ItemNo As Integer = 0
                                    If Not IsDBNull(mySqldr.Item("Itemroom")) Then
                                        ItemNo = mySqldr.Item("Itemroom")
                                    End If
                                    mySqldr.Close()
                                    myCmd.Parameters.Clear()
                                    ' The saved-row lookup uses Payitem from TxtYear and
                                    ' ComboMonth, not SeekDoc, and only its first matching row is
                                    ' copied.
                                    mySql = "Select * From Electricmeterdetail "
                                    mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                                    mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                                    mySql = mySql & " And Payitem=" & QueryParamMark("Payitem") & " "
                                    AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                                    AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                                    AddQueryParam(myCmd, "Payitem", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
                                    With myCmd
                                        .CommandType = CommandType.Text : .CommandText = mySql
                                        .Connection = myConn : mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    ' An active card with no saved row for this month gets a fresh
                                    ' row, as on a new sheet.
                                    If mySqldr.HasRows = True Then
                                        mydr = myDs2.Tables("Electricmeterdetail").NewRow
                                        mydr("Roomcode") = myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode")
                                        mydr("Arcarddoc") = myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc")
                                        mydr("OldElectricmeter") = mySqldr.Item("OldElectricmeter")
                                        mydr("Electricmeter") = mySqldr.Item("Electricmeter")
                                        mydr("Electricmeterunit") = mySqldr.Item("Electricmeterunit")
                                        mydr("Electricrate") = mySqldr.Item("Electricrate")
                                        mydr("Electricmoney") = mySqldr.Item("Electricmoney")
                                        ' Electrictype comes from the card as it is now, not from
                                        ' anything saved with the row.
                                        mydr("Electrictype") = myDs.Tables("Arcardhead").Rows(myR).Item("Electrictype")
                                        myDs2.Tables("Electricmeterdetail").Rows.Add(mydr)
                                    ElseIf myDs.Tables("Arcardhead").Rows(myR).Item("Cardstatus") = "N" And myDs.Tables("Arcardhead").Rows(myR).Item("Electrictype") <> "4" Then
                                        mySqldr.Close()
                                        myCmd.Parameters.Clear()
                                        mySql = "Select * From Arcardelectric "
                                        mySql = mySql & " Where Arcarddoc=" & QueryParamMark("Arcarddoc") & " "
                                        mySql = mySql & " And Roomcode=" & QueryParamMark("Roomcode") & " "
                                        mySql = mySql & " And Items=" & ItemNo & " "
                                        AddQueryParam(myCmd, "Arcarddoc", myDs.Tables("Arcardhead").Rows(myR).Item("Arcarddoc"))
                                        AddQueryParam(myCmd, "Roomcode", myDs.Tables("Arcardhead").Rows(myR).Item("Roomcode"))
                                        With myCmd
                                            .CommandType = CommandType.Text : .CommandText = mySql
                                            .Connection = myConn : mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        ' The previous reading is Electricendno of the latest
                                        ' entry, or the card's Electricbegin when that entry is
                                        ' missing; Cardstatus was already tested, so there is no
                                        ' second status query as on a new sheet.
                                        AddFreshRow(myDs2.Tables("Electricmeterdetail"), myDs.Tables("Arcardhead").Rows(myR), If(mySqldr.HasRows, mySqldr.Item("Electricendno"), myDs.Tables("Arcardhead").Rows(myR).Item("Electricbegin")))
                                    End If
                                    mySqldr.Close()
                                Else
                                    mySqldr.Close()
                                    ' Reached only when the Max query returns no row; the fresh
                                    ' row is added without the Cardstatus or Electrictype test.
                                    AddFreshRow(myDs2.Tables("Electricmeterdetail"), myDs.Tables("Arcardhead").Rows(myR), myDs.Tables("Arcardhead").Rows(myR).Item("Electricbegin"))
                                End If
                                mySqldr.Close()

                            End If
                        End If
                        mySqldr.Close()
                    Next
                    GridControl.DataSource = myDs2.Tables("Electricmeterdetail")
                End If
            End If
            ' SetGrid runs after the final binding, then the connection is closed and the load is
            ' marked complete.
            SetGrid()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' The message starts with mErrorMsg; the grid keeps whatever was bound before the
            ' failure, and mChkLoop stays False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds to mTable a fresh row for the card mCard, with no reading yet and mOldmeter as the
    ''' previous reading. Types 1 and 3 start with no charge, and type 2 starts with the card's
    ''' fixed rate. Any other type leaves Electricmoney unset.
    ''' </summary>
    Private Sub AddFreshRow(ByVal mTable As DataTable, ByVal mCard As DataRow, ByVal mOldmeter As Object)
        ' mTable must have an Electrictype column, as the tables filled by the shape query do.
        Dim mRow As DataRow = mTable.NewRow
        mRow("Roomcode") = mCard.Item("Roomcode")
        mRow("Arcarddoc") = mCard.Item("Arcarddoc")
        mRow("OldElectricmeter") = mOldmeter
        ' The current reading, units and rate start at zero for the user to fill in;
        ' OldElectricmeter carries the caller's value as given.
        mRow("Electricmeter") = 0
        mRow("Electricmeterunit") = 0.0
        mRow("Electricrate") = 0.0
        If mCard.Item("Electrictype") = 1 Then
            mRow("Electricmoney") = 0.0
        ElseIf mCard.Item("Electrictype") = 2 Then
            mRow("Electricmoney") = mCard.Item("Electricfixrate")
        ElseIf mCard.Item("Electrictype") = 3 Then
            mRow("Electricmoney") = 0.0
        End If
        mRow("Electrictype") = mCard.Item("Electrictype")
        mTable.Rows.Add(mRow)
    End Sub

    Private Function QueryParamMark(ByVal name As String) As String
        ' Access placeholders are positional "?" marks, so QueryParamMark("Payitem") gives "?"
        ' there and "@Payitem" for SQL Server and MySQL.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    Private Sub AddQueryParam(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As Object)
        ' CreateParameter through IDbCommand works with each provider's command, so one helper
        ' serves both myCmd and adapter SelectCommands.
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        ' The "@" prefix matches the marks from QueryParamMark for SQL Server and MySQL. OleDb
        ' binds by position, so AddQueryParam calls must follow the order of the marks in the
        ' query text.
        prm.ParameterName = "@" & name
        ' The value is passed as given, and the provider infers its type from it.
        prm.Value = value
        cmd.Parameters.Add(prm)
    End Sub

End Class
