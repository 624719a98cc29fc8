' Loads the water meter reading sheet for one billing period into the form's header fields and
' grid, using OleDb, SQL Server or MySQL objects according to myDatabasetype. ShowWaterRefresh
' reads the header for the period in the year and month boxes, then the saved detail rows for
' SeekDoc. When there are no saved rows it builds a row for each qualifying card with Cardstatus
' 'N'. When saved rows exist it rebuilds the list from those cards, prefers their saved values,
' and appends saved rows whose card no longer qualifies. AddFreshRow makes the new rows, and
' ParamMark with AddParam produce markers and parameters for whichever provider is in use. The
' shared myConn, myCmd, myAdapter and mySqldr are reused throughout, so each reader is closed
' before the next command reuses the connection.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Security.Permissions
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_watermeter
    Inherits Form

    ''' <summary>
    ''' SeekDoc selects the saved detail rows. The header lookup and the per-card saved-row lookup
    ''' instead use the period built from TxtYear and ComboMonth. An empty SeekDoc returns before
    ''' the form or the connection is touched.
    ''' </summary>
    Private Sub ShowWaterRefresh(ByVal SeekDoc As String)
        Dim DtSet As DataSet
        Dim mySql As String
        Dim myOleDbDr As OleDbDataReader
        Dim mySqlClientDr As SqlDataReader
        Dim myOdbcDr As MySqlDataReader
        Dim mySet As DataSet
        Dim mRow As DataRow
        Dim r As Integer
        Dim BeginDay As Date
        Dim EndDay As Date
        Dim DateContract As Date
        Dim CkDay As Date
        Dim myYear As Integer
        Dim myItemroom As Integer
        Dim mySet1 As DataSet
        Dim mRow1 As DataRow
        Dim r1 As Integer
        Dim BeginDay1 As Date
        Dim EndDay1 As Date
        Dim DateContract1 As Date
        Dim CkDay1 As Date
        Dim Myyear1 As Integer
        Dim myItemroom1 As Integer
        If SeekDoc.Length = 0 Then Exit Sub

        ' mChkLoop stays False for the whole load and is set True only after everything succeeds,
        ' so an exception leaves it False.
        mChkLoop = False

        ' Types 0, 1 and 2 pick OleDb, SqlClient and MySQL objects, and the same number decides
        ' ParamMark's marker style; any other value makes no new objects and reuses the previous
        ' myConn and myCmd.
        Select Case myDatabasetype

            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            Case Is = 1
                myConn = New SqlConnection
                myCmd = New SqlCommand

            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select


        mySql = ""

        Try
            'Open connection.
            With myConn
                ' A reused connection may still be open, and its connection string cannot be
                ' changed while open, so it is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '---------------------------------------------Master

            'Open Recordset.
            With myCmd
                .Parameters.Clear()
                ' The period key is the year text, a dash and the first two characters of the
                ' month box, e.g. TxtYear 2566 and ComboMonth 03 give 2566-03.
                mySql = "Select * From Watermeterhead Where Payitem=" & ParamMark("Payitem") & " "
                AddParam(myCmd, "Payitem", TxtYear.Text & "-" & Mid(Me.ComboMonth.Text, 1, 2))
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row before HasRows is checked, so the Item calls below read
            ' that row; a DBNull in any of these columns fails the conversion to text and lands in
            ' the Catch.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                Me.TxtDays.DateTime = mySqldr.Item("Days")
                Me.TxtPersoncode.Text = mySqldr.Item("Personcode")
                Me.TxtPersontitle.Text = mySqldr.Item("Persontitle")
                Me.TxtPersonname.Text = mySqldr.Item("Personname")
                Me.TxtComments.Text = mySqldr.Item("Comments")


            Else
                ' No header for the period: the form switches to Add mode and the person fields
                ' come from the Personcode row for myUserCode instead.
                Me.Text = SetMode(mFormtext, "Add")
                mySqldr.Close()

                '********************
                mySql = "Select * From Personcode Where Personcode=" & ParamMark("Personcode")
                With myCmd
                    .Parameters.Clear()
                    AddParam(myCmd, "Personcode", myUserCode)
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                Dim myRead As String
                mySqldr.Read()
                myRead = ""
                If mySqldr.HasRows = True Then
                    Me.TxtPersoncode.Text = mySqldr.Item("Personcode")
                    Me.TxtPersontitle.Text = mySqldr.Item("Persontitle")
                    Me.TxtPersonname.Text = mySqldr.Item("Personname")
                End If
                mySqldr.Close()
                '**********  

                Me.TxtComments.Text = ""
            End If
            mySqldr.Close()
            '-----------------------------------------------Detail

            '----------------------------------
            mySql = "Select * From Watermeterdetail Where Payitem=" & ParamMark("Payitem") & " Order By Roomcode"

            '-----------------------------

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case Is = 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case Is = 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            ' The Payitem parameter here is bound to SeekDoc, not to the period in the text boxes
            ' used for the header.
            AddParam(myAdapter.SelectCommand, "Payitem", SeekDoc)
            DtSet = New DataSet
            myAdapter.Fill(DtSet, "Watermeterdetail")
            ' No saved detail rows for SeekDoc, so each card with Cardstatus 'N' that passes the
            ' checks below gets a fresh row.
            If DtSet.Tables("Watermeterdetail").Rows.Count = 0 Then

                ' mySet takes its columns from this query, those of Watermeterdetail plus a
                ' Watertype column aliased from Roomcode, and the loop below adds the rows it
                ' shows.
                mySql = "Select Watermeterdetail.*, Roomcode As Watertype From Watermeterdetail Where Payitem='XXXXBLANKXXX' "
                '-----------------------------

                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case Is = 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case Is = 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select

                mySet = New DataSet
                myAdapter.Fill(mySet, "Watermeterdetail")
                '--------------------------------------------Master
                mySql = "Select * From Arcardhead Where Cardstatus='N' Order by Roomcode,Arcarddoc"
                Select Case myDatabasetype

                    Case Is = 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case Is = 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case Is = 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select

                ' DtSet is free to be replaced by the card list here because its detail table held
                ' no rows.
                DtSet = New DataSet
                myAdapter.Fill(DtSet, "Arcardhead")

                For r = 0 To DtSet.Tables("Arcardhead").Rows.Count - 1
                    'Filter Contract.
                    myCmd.Parameters.Clear()
                    ' The card is read again with Watertype <> '4', so cards of type 4 are skipped
                    ' even though they passed the status filter.
                    mySql = "Select * From Arcardhead"
                    mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                    AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r)("Arcarddoc"))
                    mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                    AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r)("Roomcode"))

                    mySql = mySql & " And Watertype <> '4'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mySqldr.Close()

                        myYear = TxtYear.Text
                        ' The year text is converted implicitly, so non-numeric text throws. A
                        ' year below 2500 is raised by 543, e.g. 2023 becomes 2566; 2500 and above
                        ' are used unchanged.
                        If myYear < 2500 Then myYear += 543

                        BeginDay = CDate(DtSet.Tables("Arcardhead").Rows(r)("Begindaycontract"))
                        EndDay = CDate(DtSet.Tables("Arcardhead").Rows(r)("Enddaycontract"))
                        ' CkDay is the first of the selected month and DateContract, after
                        ' AddMonths(1), the first of the next month; the 01/M/year text is parsed
                        ' by CDate under the current culture's date order.
                        DateContract = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & myYear)
                        CkDay = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & myYear)
                        DateContract = DateContract.AddMonths(1)
                        ' With month 3 and year 2566 the window runs from 01/03 to 01/04. A
                        ' Checkendday Y card needs BeginDay before 01/04 and EndDay after 01/03,
                        ' so one ending exactly on 01/03 is left out; a Checkendday N card only
                        ' needs BeginDay before 01/04. VB's And and Or evaluate every operand.
                        If (DtSet.Tables("Arcardhead").Rows(r)("Checkendday") = "Y" And BeginDay < DateContract And EndDay > CkDay) Or (DtSet.Tables("Arcardhead").Rows(r)("Checkendday") = "N" And BeginDay < DateContract) Then
                            'Filter Contract Wate by CurDate.

                            '************************find Itemroom.
                            myCmd.Parameters.Clear()
                            ' Max(Items) points at the card's newest Arcardwater record, which
                            ' supplies the previous reading below.
                            mySql = "Select Max(Items) As Itemroom  From Arcardwater "
                            mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                            AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r)("Arcarddoc"))
                            mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                            AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r)("Roomcode"))

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                myItemroom = 0
                                ' A null maximum, when the card has no Arcardwater records,
                                ' becomes 0.
                                If Not IsDBNull(mySqldr.Item("Itemroom")) Then myItemroom = mySqldr.Item("Itemroom")

                                mySqldr.Close()

                                '****************************************
                                'Filter Contract Wate by CurDate.
                                myCmd.Parameters.Clear()
                                mySql = "Select * From Arcardwater "
                                mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                                AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r)("Arcarddoc"))
                                mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                                AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r)("Roomcode"))
                                ' Items is concatenated into the text as an integer rather than
                                ' bound; with myItemroom 0 the lookup finds a record only if one
                                ' is numbered 0.
                                mySql = mySql & " And Items=" & myItemroom & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    'Filter Master AR for work with : Hire Contract.
                                    '********************Bind WaterMeter Detail ******************************
                                    ' The previous reading carries over from the end reading of
                                    ' the contract's latest Arcardwater record, the one with the
                                    ' highest Items.
                                    AddFreshRow(mySet.Tables("Watermeterdetail"), DtSet.Tables("Arcardhead").Rows(r), mySqldr.Item("Waterendno"))

                                Else
                                    'Filter Master AR for work with : Hire Contract.
                                    mySqldr.Close()
                                    ' With no matching water record, the card is read again under
                                    ' Cardstatus 'N', and only then is a row added, seeded from
                                    ' its Waterbegin.
                                    myCmd.Parameters.Clear()
                                    mySql = "Select * From Arcardhead Where Cardstatus='N' "
                                    mySql = mySql & " And Arcarddoc=" & ParamMark("Arcarddoc") & " "
                                    AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r)("Arcarddoc"))
                                    mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                                    AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r)("Roomcode"))

                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myConn
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then

                                        '********************Bind WaterMeter Detail ******************************
                                        ' Without a water record, the contract's starting reading
                                        ' is used as the previous reading.
                                        AddFreshRow(mySet.Tables("Watermeterdetail"), DtSet.Tables("Arcardhead").Rows(r), DtSet.Tables("Arcardhead").Rows(r)("Waterbegin"))

                                    End If

                                End If
                                mySqldr.Close()
                            Else
                                mySqldr.Close()
                                ' When no Max(Items) row is read, the card's Waterbegin seeds the
                                ' previous reading.
                                AddFreshRow(mySet.Tables("Watermeterdetail"), DtSet.Tables("Arcardhead").Rows(r), DtSet.Tables("Arcardhead").Rows(r)("Waterbegin"))
                            End If
                            mySqldr.Close()
                        End If
                        '*****************************************************************************


                    End If

                    mySqldr.Close()
                Next
                '********************************

                GridControl.DataSource = mySet.Tables("Watermeterdetail")

            Else

                ' Saved rows exist, so the grid first shows them. The table is then rebuilt from
                ' the active contracts, plus saved rows of contracts no longer active, and rebound
                ' below.
                If DtSet.Tables("Watermeterdetail").Rows.Count > 0 Then
                    GridControl.DataSource = DtSet.Tables("Watermeterdetail")
                    ' mySet1 gets the same column layout as the empty-detail path, with Watertype
                    ' aliased from Roomcode.
                    mySql = "Select Watermeterdetail.*, Roomcode As Watertype  From Watermeterdetail Where Payitem='XXXXBLANKXXX' "
                    '-----------------------------

                    Select Case myDatabasetype
                        Case Is = 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                        Case Is = 1
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                        Case Is = 2
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                    End Select

                    mySet1 = New DataSet
                    myAdapter.Fill(mySet1, "Watermeterdetail")
                    '--------------------------------------------Master
                    mySql = "Select * From Arcardhead Where Cardstatus='N' Order by Roomcode,Arcarddoc"
                    Select Case myDatabasetype

                        Case Is = 0
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                        Case Is = 1
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                        Case Is = 2
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                    End Select

                    ' mSaved keeps the saved SeekDoc rows, which the grid still shows, before
                    ' DtSet is replaced by the card list; the merge after the loop reads from it.
                    Dim mSaved As DataTable = DtSet.Tables("Watermeterdetail")
                    DtSet = New DataSet
                    myAdapter.Fill(DtSet, "Arcardhead")

                    ' Same card filter, type 4 exclusion and month window as the empty-detail
                    ' path; the difference is that saved values for the period are preferred.
                    For r1 = 0 To DtSet.Tables("Arcardhead").Rows.Count - 1
                        'Filter Contract.
                        myCmd.Parameters.Clear()
                        mySql = "Select * From Arcardhead"
                        mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                        AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r1)("Arcarddoc"))
                        mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                        AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r1)("Roomcode"))

                        mySql = mySql & " And Watertype <> '4'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        ' Cards of type 4 are skipped here as well.
                        If mySqldr.HasRows = True Then
                            mySqldr.Close()

                            Myyear1 = TxtYear.Text
                            If Myyear1 < 2500 Then Myyear1 += 543

                            BeginDay1 = CDate(DtSet.Tables("Arcardhead").Rows(r1)("Begindaycontract"))
                            EndDay1 = CDate(DtSet.Tables("Arcardhead").Rows(r1)("Enddaycontract"))
                            DateContract1 = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & Myyear1)
                            CkDay1 = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & Myyear1)
                            DateContract1 = DateContract1.AddMonths(1)
                            ' Same Checkendday test as above: Y needs the card to start before
                            ' next month and end after the first of this month, N only the start.
                            If (DtSet.Tables("Arcardhead").Rows(r1)("Checkendday") = "Y" And BeginDay1 < DateContract1 And EndDay1 > CkDay1) Or (DtSet.Tables("Arcardhead").Rows(r1)("Checkendday") = "N" And BeginDay1 < DateContract1) Then
                                'Filter Contract Wate by CurDate.

                                '************************find Itemroom.
                                myCmd.Parameters.Clear()
                                mySql = "Select Max(Items) As Itemroom  From Arcardwater "
                                mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                                AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r1)("Arcarddoc"))
                                mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                                AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r1)("Roomcode"))

                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    myItemroom1 = 0
                                    ' A null maximum becomes 0, which then drives the Arcardwater
                                    ' lookup below when no saved row exists.
                                    If Not IsDBNull(mySqldr.Item("Itemroom")) Then myItemroom1 = mySqldr.Item("Itemroom")

                                    mySqldr.Close()

                                    '****************************************
                                    'Filter Contract Wate by CurDate.
                                    myCmd.Parameters.Clear()
                                    ' Contracts with a saved row for the month in the text boxes
                                    ' take their saved values. An active contract with no saved
                                    ' row for that month gets a fresh row.
                                    mySql = "Select * From Watermeterdetail "
                                    mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                                    AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r1)("Arcarddoc"))
                                    mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                                    AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r1)("Roomcode"))

                                    mySql = mySql & " And Payitem=" & ParamMark("Payitem") & " "
                                    ' This Payitem comes from the year and month boxes, not from
                                    ' SeekDoc, so saved rows are matched by the period shown in
                                    ' the form.
                                    AddParam(myCmd, "Payitem", TxtYear.Text & "-" & Mid(Me.ComboMonth.Text, 1, 2))
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myConn
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        'Filter Master AR for work with : Hire Contract.
                                        mRow1 = mySet1.Tables("Watermeterdetail").NewRow
                                        mRow1("Roomcode") = DtSet.Tables("Arcardhead").Rows(r1)("Roomcode")
                                        mRow1("Arcarddoc") = DtSet.Tables("Arcardhead").Rows(r1)("Arcarddoc")
                                        mRow1("OldWatermeter") = mySqldr.Item("OldWatermeter")
                                        mRow1("Watermeter") = mySqldr.Item("Watermeter")
                                        mRow1("Watermeterunit") = mySqldr.Item("Watermeterunit")
                                        mRow1("Waterrate") = mySqldr.Item("Waterrate")
                                        mRow1("Watermoney") = mySqldr.Item("Watermoney")
                                        mRow1("Watertype") = DtSet.Tables("Arcardhead").Rows(r1)("Watertype")
                                        mySet1.Tables("Watermeterdetail").Rows.Add(mRow1)

                                    Else
                                        mySqldr.Close()
                                        myCmd.Parameters.Clear()
                                        mySql = "Select * From Arcardwater "
                                        mySql = mySql & " Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                                        AddParam(myCmd, "Arcarddoc", DtSet.Tables("Arcardhead").Rows(r1)("Arcarddoc"))
                                        mySql = mySql & " And Roomcode=" & ParamMark("Roomcode") & " "
                                        AddParam(myCmd, "Roomcode", DtSet.Tables("Arcardhead").Rows(r1)("Roomcode"))
                                        ' As in the empty-detail path, Items is concatenated
                                        ' rather than bound.
                                        mySql = mySql & " And Items=" & myItemroom1 & " "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySql
                                            .Connection = myConn
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        ' VB's If operator evaluates only the chosen branch, so
                                        ' Waterendno is read only when the latest Arcardwater
                                        ' record exists; otherwise the card's Waterbegin is the
                                        ' previous reading.
                                        AddFreshRow(mySet1.Tables("Watermeterdetail"), DtSet.Tables("Arcardhead").Rows(r1), If(mySqldr.HasRows, mySqldr.Item("Waterendno"), DtSet.Tables("Arcardhead").Rows(r1)("Waterbegin")))
                                    End If
                                    mySqldr.Close()
                                Else
                                    mySqldr.Close()
                                    ' With no Max(Items) row read, Waterbegin seeds the previous
                                    ' reading.
                                    AddFreshRow(mySet1.Tables("Watermeterdetail"), DtSet.Tables("Arcardhead").Rows(r1), DtSet.Tables("Arcardhead").Rows(r1)("Waterbegin"))
                                End If
                                mySqldr.Close()

                            End If

                        End If

                        mySqldr.Close()

                    Next
                    '********************************

                    For Each mRow In mSaved.Rows
                        ' A saved row is appended only when no rebuilt row has the same Arcarddoc
                        ' and Roomcode, compared as strings; the inner loop scans every row
                        ' without stopping early.
                        Dim mFound As Boolean = False
                        For Each mRow1 In mySet1.Tables("Watermeterdetail").Rows
                            If mRow1("Arcarddoc").ToString() = mRow("Arcarddoc").ToString() And mRow1("Roomcode").ToString() = mRow("Roomcode").ToString() Then mFound = True
                        Next
                        If Not mFound Then
                            mRow1 = mySet1.Tables("Watermeterdetail").NewRow
                            ' Every column of mSaved exists in the rebuilt table, since both come
                            ' from Watermeterdetail.*, so the copy carries all saved values.
                            For Each mCol As DataColumn In mSaved.Columns
                                mRow1(mCol.ColumnName) = mRow(mCol.ColumnName)
                            Next
                            myCmd.Parameters.Clear()
                            ' Watertype is fetched without the status filter, so a card that no
                            ' longer has Cardstatus 'N' still supplies it; with no matching card,
                            ' Watertype keeps what the column copy left.
                            mySql = "Select Watertype From Arcardhead Where Arcarddoc=" & ParamMark("Arcarddoc") & " And Roomcode=" & ParamMark("Roomcode") & " "
                            AddParam(myCmd, "Arcarddoc", mRow("Arcarddoc"))
                            AddParam(myCmd, "Roomcode", mRow("Roomcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then mRow1("Watertype") = mySqldr.Item("Watertype")
                            mySqldr.Close()
                            mySet1.Tables("Watermeterdetail").Rows.Add(mRow1)
                        End If
                    Next

                    ' The rebuilt table replaces the saved table bound earlier, so the grid ends
                    ' with qualifying cards first and leftover saved rows after them.
                    GridControl.DataSource = mySet1.Tables("Watermeterdetail")

                End If
            End If

            myConn.Close()
            ' SetGrid runs only after a successful load, once the grid's data source is set.
            Call SetGrid()

            mChkLoop = True
        Catch ex As Exception
            ' On failure the message is prefixed with mErrorMsg, the connection is closed, SetGrid
            ' is skipped and mChkLoop stays False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds to mTable a fresh row for the card mCard, with no reading yet and mOldmeter as the
    ''' previous reading. Types 1 and 3 start with no charge, and type 2 starts with the card's
    ''' fixed rate. Any other type leaves Watermoney unset.
    ''' </summary>
    Private Sub AddFreshRow(ByVal mTable As DataTable, ByVal mCard As DataRow, ByVal mOldmeter As Object)
        Dim mRow As DataRow = mTable.NewRow
        mRow("Roomcode") = mCard("Roomcode")
        mRow("Arcarddoc") = mCard("Arcarddoc")
        mRow("OldWatermeter") = mOldmeter
        ' Reading, units and rate start at zero rather than DBNull until a reading is entered.
        mRow("Watermeter") = 0.0
        mRow("Watermeterunit") = 0.0
        mRow("Waterrate") = 0.0
        If mCard("Watertype") = 1 Then
            mRow("Watermoney") = 0.0
        ElseIf mCard("Watertype") = 2 Then
            mRow("Watermoney") = mCard("Waterfixrate")
        ElseIf mCard("Watertype") = 3 Then
            mRow("Watermoney") = 0.0
        End If
        ' Watertype is set for every card type, including those that leave Watermoney unset.
        mRow("Watertype") = mCard("Watertype")
        mTable.Rows.Add(mRow)
    End Sub

    Private Function ParamMark(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' CreateParameter returns the provider's own parameter type for the command, and the value's
    ''' runtime type drives the parameter type the provider infers. The name always carries @, which
    ''' OleDb's positional binding does not use.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As Object)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@" & name
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub


End Class
