' Loads one room by its code and fills the rental-card form from it, using a connection, command,
' reader and adapter held in shared fields and chosen per provider by myDatabasetype. A room with
' status "OCC" and a non-empty Refdoc opens its existing card in edit mode: the header fields go
' to the controls, then one adapter query per related table fills each grid. Any other room,
' except status "NUS", resets the form to new-card defaults and copies the room's code, name,
' type, building, floor and price into it. ParamMarker and AddTextParameter build the SQL
' placeholders and parameters so one query text works with OleDb, SqlClient and MySQL. All
' commands share one open connection, so each reader is closed before the next command runs.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.Utils

Partial Public Class Frm_arcard
    Inherits Form

    ''' <summary>
    ''' Takes a room code and either loads that room's current card into the form or prepares the
    ''' form for a new card on that room. Nothing is returned; the results are the control values
    ''' and grid data sources, plus a warning box for a "NUS" room. If no Roomcode row matches, no
    ''' control is touched.
    ''' </summary>
    Public Sub ShowRoomcode(ByVal mSeekcode As String)
        Dim strsql As String = ""
        Dim myDs As DataSet
        Dim mGroupdoc As String
        Dim mBuildcode, mFloorcode As String
        Dim mRoomcode, mRoomname, mRoomtypecode As String
        Dim mArcarddoc As String
        Dim myCount As Integer
        Dim mPrice As Decimal

        Dim mRoomcodex, mRoomnamex, mRoomtypecodex As String
        Dim mBuildcodex, mFloorcodex As String
        Dim mPricex As Decimal

        ' Values 0, 1 and 2 pick OleDb, SqlClient or MySQL objects. Any other value leaves myConn
        ' and myCmd holding whatever objects they held before this call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' After the Select above the connection is new and closed, so this only matters
                ' when an older connection object was kept. ADO.NET does not allow
                ' ConnectionString to change while a connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mGroupdoc = ""
            ' ParamMarker gives "?" under OleDb and "@Roomcode" otherwise, so the SQL text matches
            ' the parameter that AddTextParameter adds next.
            strsql = "Select * From Roomcode Where Roomcode =" & ParamMarker("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Parameters.Clear()
                AddTextParameter(myCmd, "Roomcode", mSeekcode)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, and the code uses only the first matching row. HasRows reports
            ' whether the query returned anything, whether or not Read found a row. With no rows,
            ' every branch below is skipped and the form keeps its previous contents.
            mySqldr.Read()
            mArcarddoc = ""
            If mySqldr.HasRows = True Then
                ' Only the exact status "OCC" leads to the existing-card path. Every other status
                ' goes to the Else at the end, where "NUS" is rejected and the rest start a new
                ' card.
                If mySqldr.Item("Roomstatus") = "OCC" Then
                    ' Refdoc on the room row holds the card document number that the next query
                    ' looks up.
                    mArcarddoc = mySqldr.Item("Refdoc")
                    ' An "OCC" room with an empty Refdoc has no card to load, so it falls through
                    ' to the new-card setup below. That setup still reads from the open room
                    ' reader.
                    If mArcarddoc <> "" Then
                        ' The room reader must be closed before myCmd runs again on the same
                        ' connection, because an open reader blocks further commands on it.
                        mySqldr.Close()
                        ' The card is matched on both document number and room code, so a Refdoc
                        ' that points at a card for another room finds nothing.
                        strsql = "Select * From  Arcardhead Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                        strsql = strsql & " And Roomcode =" & ParamMarker("Roomcode") & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strsql
                            .Connection = myConn
                            .Parameters.Clear()
                            ' Parameters are added in the same order as their markers in the SQL,
                            ' Arcarddoc then Roomcode. Under OleDb the "?" markers are filled by
                            ' position, not by name.
                            AddTextParameter(myCmd, "Arcarddoc", mArcarddoc)
                            AddTextParameter(myCmd, "Roomcode", mSeekcode)
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        ' With no matching card row, none of the controls are filled and execution
                        ' jumps to the Close below. The form keeps whatever it showed before.
                        If mySqldr.HasRows = True Then
                            ' The caption is rebuilt from mFormtext through SetMode with "Edit",
                            ' marking that an existing card is now on screen.
                            Text = SetMode(mFormtext, "Edit")
                            TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                            ' The group code is kept in mGroupdoc, because the reader is closed
                            ' before the Groupdoc table lookup further down.
                            mGroupdoc = mySqldr.Item("Groupdoc")
                            TxtDays.DateTime = mySqldr.Item("Days")
                            TxtTimes.Time = mySqldr.Item("Times")
                            TxtContractday.DateTime = mySqldr.Item("Contractday")
                            TxtRoomcode.Text = mySqldr.Item("Roomcode")
                            TxtRoomname.Text = mySqldr.Item("Roomname")
                            TxtRoomtypecode.Text = mySqldr.Item("Roomtypecode")
                            TxtFloorcode.Text = mySqldr.Item("Floorcode")
                            TxtBuildcode.Text = mySqldr.Item("Buildcode")
                            TxtDoccode.Text = mySqldr.Item("Doccode")
                            TxtDoctitle.Text = mySqldr.Item("Doctitle")
                            TxtDocname.Text = mySqldr.Item("Docname")
                            TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                            TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                            TxtDoctel.Text = mySqldr.Item("Doctel")
                            TxtDocfax.Text = mySqldr.Item("Docfax")
                            TxtDocemail.Text = mySqldr.Item("Docemail")
                            TxtDocwebsite.Text = mySqldr.Item("Docwebsite")
                            TxtDocidcard.Text = mySqldr.Item("Docidcard")
                            TxtDocvisa.Text = mySqldr.Item("Docvisa")
                            TxtDocpassport.Text = mySqldr.Item("Docpassport")
                            TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                            ComboNationcode.Text = mySqldr.Item("Nationcode")
                            ComboOcccode.Text = mySqldr.Item("Occcode")
                            TxtDocbirthday.Text = mySqldr.Item("Docbirthday")
                            ' Renttype "1" selects the first entry and any other value selects the
                            ' second entry.
                            If mySqldr.Item("Renttype") = "1" Then ComboRenttype.SelectedIndex = 0 Else ComboRenttype.SelectedIndex = 1
                            TxtBegindaycontract.DateTime = mySqldr.Item("Begindaycontract")
                            TxtEnddaycontract.DateTime = mySqldr.Item("Enddaycontract")
                            ' Checkendday "N" selects the first entry and any other value selects
                            ' the second entry.
                            If mySqldr.Item("Checkendday") = "N" Then ComboCheckendday.SelectedIndex = 0 Else ComboCheckendday.SelectedIndex = 1
                            ' Taxtype values "1" to "3" map to indexes 0 to 2. Any other value
                            ' leaves ComboTaxtype on its previous selection.
                            If mySqldr.Item("Taxtype") = "1" Then
                                ComboTaxtype.SelectedIndex = 0
                            ElseIf mySqldr.Item("Taxtype") = "2" Then
                                ComboTaxtype.SelectedIndex = 1
                            ElseIf mySqldr.Item("Taxtype") = "3" Then
                                ComboTaxtype.SelectedIndex = 2
                            End If
                            TxtTaxrate.Value = mySqldr.Item("Taxrate")
                            TxtPayday.Value = mySqldr.Item("Payday")
                            ' Beginpayitem is read by position: characters 6–7 become the month
                            ' text and characters 1–4 the year text. The fifth character is
                            ' skipped as a separator. A shorter string gives shorter or empty
                            ' pieces from Mid, not an error.
                            ComboMonth.Text = Mid(mySqldr.Item("Beginpayitem"), 6, 2)
                            TxtYear.Text = Mid(mySqldr.Item("Beginpayitem"), 1, 4)
                            TxtContractmin.Value = mySqldr.Item("Contractmin")
                            TxtRentmoney.Value = mySqldr.Item("Rentmoney")
                            ComboRenttaxcalc.Text = mySqldr.Item("Renttaxcalc")
                            ' Watertype is stored counting from 1 and the combo counts from 0, so
                            ' a stored 2 selects index 1.
                            ComboWatertype.SelectedIndex = mySqldr.Item("Watertype") - 1
                            ComboWatertaxcalc.Text = mySqldr.Item("Watertaxcalc")
                            TxtWatercondition.Text = mySqldr.Item("Watercondition")
                            TxtWaterfixrate.Value = mySqldr.Item("Waterfixrate")
                            TxtWaterrate.Value = mySqldr.Item("Waterrate")
                            TxtWaterbegin.Value = mySqldr.Item("Waterbegin")
                            ' Electrictype is stored counting from 1 and the combo counts from 0,
                            ' so a stored 2 selects index 1.
                            ComboElectrictype.SelectedIndex = mySqldr.Item("Electrictype") - 1
                            ComboElectrictaxcalc.Text = mySqldr.Item("Electrictaxcalc")
                            TxtElectriccondition.Text = mySqldr.Item("Electriccondition")
                            TxtElectricfixrate.Value = mySqldr.Item("Electricfixrate")
                            TxtElectricrate.Value = mySqldr.Item("Electricrate")
                            TxtElectricbegin.Value = mySqldr.Item("Electricbegin")
                            TxtTotalrecvdeposit.Value = mySqldr.Item("Totalrecvdeposit")
                            TxtTotalpaydeposit.Value = mySqldr.Item("Totalpaydeposit")
                            TxtTotaldepositmoney.Value = mySqldr.Item("Totaldepositmoney")
                            TxtTotalrecvreserve.Value = mySqldr.Item("Totalrecvreserve")
                            TxtTotalpayreserve.Value = mySqldr.Item("Totalpayreserve")
                            TxtTotalreservemoney.Value = mySqldr.Item("Totalreservemoney")

                            TxtTotalrecvinsure.Value = mySqldr.Item("Totalrecvinsure")
                            TxtTotalpayinsure.Value = mySqldr.Item("Totalpayinsure")
                            TxtTotalinsuremoney.Value = mySqldr.Item("Totalinsuremoney")

                            ' Cardstatus "N", "R", "O" and "C" select combo entries 0 to 3. The
                            ' first status is shown in blue and the other three in red. Any other
                            ' value leaves both the combo and LbStatus unchanged.
                            If mySqldr.Item("Cardstatus") = "N" Then
                                ComboCardstatus.SelectedIndex = 0
                                ' The label drops the first four characters of the selected combo
                                ' text. For example, a 10-character entry gives Mid(text, 5, 6),
                                ' which is characters 5 to 10. The combo text must be at least 4
                                ' characters long, or the length argument goes negative.
                                LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                                LbStatus.ForeColor = Color.Blue
                            ElseIf mySqldr.Item("Cardstatus") = "R" Then
                                ComboCardstatus.SelectedIndex = 1
                                LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                                LbStatus.ForeColor = Color.Red
                            ElseIf mySqldr.Item("Cardstatus") = "O" Then
                                ComboCardstatus.SelectedIndex = 2
                                LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                                LbStatus.ForeColor = Color.Red
                            ElseIf mySqldr.Item("Cardstatus") = "C" Then
                                ComboCardstatus.SelectedIndex = 3
                                LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                                LbStatus.ForeColor = Color.Red
                            End If
                            TxtComments.Text = mySqldr.Item("Comments")

                            ' Closed before the group lookup reuses myCmd on this connection.
                            mySqldr.Close()

                            '----------------------------------------------------------------------
                            strsql = "Select * From Groupdoc Where Groupdoc=" & ParamMarker("Groupdoc") & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strsql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddTextParameter(myCmd, "Groupdoc", mGroupdoc)
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                ' Shows the code and its description joined by " = ". When the
                                ' stored group code has no Groupdoc row, the combo is left blank.
                                ComboGroupdoc.Text = mySqldr.Item("Groupdoc") & " = " & mySqldr.Item("Groupdocdes")
                            Else
                                ComboGroupdoc.Text = ""
                            End If

                            mySqldr.Close()

                            '-----------------------------------------
                            myCount = 0

                            '---------------------------------------------------------------
                            strsql = "Select * From Arcardroommoney Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            ' Each grid block below repeats one pattern: a provider-specific
                            ' adapter, a SELECT on the still-open myConn, one Arcarddoc parameter,
                            ' and Fill into a new DataSet. Fill leaves an already-open connection
                            ' open, so the later blocks and the final Close still work.
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            ' TxtArcarddoc.Text was just set from the card row, so it carries the
                            ' same document number that the header query matched.
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            ' A new DataSet per query gives each grid its own table. The grid
                            ' keeps the table it was bound to after myDs is replaced.
                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Arcardroommoney")

                            GridControl.DataSource = myDs.Tables("Arcardroommoney")

                            ' myCount holds the number of room-money rows that were just bound to
                            ' GridControl.
                            myCount = myDs.Tables("Arcardroommoney").Rows.Count

                            '-----------------------------------------
                            strsql = "Select * From Arcarddetail "
                            ' Ordering by Payitem lists the card's detail rows in payment-item
                            ' order in GridControlCarddetail.
                            strsql = strsql & "Where Arcarddoc=" & ParamMarker("Arcarddoc") & " Order by Payitem"
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Arcarddetail")

                            GridControlCarddetail.DataSource = myDs.Tables("Arcarddetail")
                            '---------------------------------------------------------------
                            strsql = "Select * From Maintainroom "
                            strsql = strsql & "Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Maintainroom")

                            ' The binding here is replaced by the Maintainroom block further down,
                            ' which binds the same grid to the same query again.
                            GridControlMaintainroom.DataSource = myDs.Tables("Maintainroom")
                            '---------------------------------------------------------------
                            strsql = "Select * From Arcardwater Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Arcardwater")

                            GridControlWater.DataSource = myDs.Tables("Arcardwater")
                            '---------------------------------------------------------------
                            strsql = "Select * From Arcardelectric Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Arcardelectric")

                            GridControlElectric.DataSource = myDs.Tables("Arcardelectric")
                            '---------------------------------------------------------------
                            strsql = "Select * From Arcardinroom Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Arcardinroom")

                            GridControlGuest.DataSource = myDs.Tables("Arcardinroom")
                            '---------------------------------------------------------------
                            strsql = "Select * From Arcomplain Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Arcomplain")

                            GridControlComplaint.DataSource = myDs.Tables("Arcomplain")
                            '---------------------------------------------------------------
                            strsql = "Select * From Maintainroom Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Maintainroom")

                            GridControlMaintainroom.DataSource = myDs.Tables("Maintainroom")
                            '---------------------------------------------------------------
                            strsql = "Select * From Reservemoney Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Reservemoney")

                            GridControlReserve.DataSource = myDs.Tables("Reservemoney")
                            ' The footer totals are recomputed because the grid has just been
                            ' given a new data source.
                            GridViewReserve.UpdateTotalSummary()
                            '----------------------------------------------------------------------------
                            strsql = "Select * From Insuremoney Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Insuremoney")

                            GridControlInsure.DataSource = myDs.Tables("Insuremoney")
                            ' The footer totals are recomputed for the insurance grid after its
                            ' data source is replaced.
                            GridViewInsure.UpdateTotalSummary()
                            '-----------------------
                            strsql = "Select * From Depositmoney Where Arcarddoc=" & ParamMarker("Arcarddoc") & " "
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(strsql, myConn)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(strsql, myConn)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(strsql, myConn)
                            End Select
                            AddTextParameter(myAdapter.SelectCommand, "Arcarddoc", TxtArcarddoc.Text)

                            myDs = New DataSet
                            myAdapter.Fill(myDs, "Depositmoney")

                            GridControlDeposit.DataSource = myDs.Tables("Depositmoney")

                            ' The footer totals are recomputed for the deposit grid, the last grid
                            ' filled for an existing card.
                            GridViewDeposit.UpdateTotalSummary()

                            '----------------------------------------------------------------------
                            myFormParameterStrA = ""
                        End If

                        ' This covers the case where no card row matched and the header reader is
                        ' still open. On the loaded path the reader was already closed above.
                        mySqldr.Close()

                    Else

                        ' At this point the room row is "OCC" but has no Refdoc, and the room
                        ' reader is still open on it. Its fields are copied into locals before the
                        ' reader closes and the controls are reset.
                        mRoomcode = mySqldr.Item("Roomcode")
                        mRoomname = mySqldr.Item("Roomname")
                        mRoomtypecode = mySqldr.Item("Roomtypecode")
                        mBuildcode = mySqldr.Item("Buildcode")
                        mFloorcode = mySqldr.Item("Floorcode")
                        ' The room's Price becomes the default rent for the new card, assigned at
                        ' the end of this branch.
                        mPrice = mySqldr.Item("Price")

                        mySqldr.Close()   '--Close Table Room 

                        ' A new card starts with no document number, and the header fields below
                        ' are set to defaults.
                        TxtArcarddoc.Text = ""
                        SetGroupdoc()  '-- Groupdoc
                        TxtDays.DateTime = Date.Now
                        TxtTimes.Time = Timenow()

                        TxtContractday.DateTime = Date.Now
                        ' The room fields are cleared here and refilled from the saved locals
                        ' after SetTemp. Because that assignment comes last, the final values are
                        ' the room row's, whatever the calls in between leave.
                        TxtRoomcode.Text = ""
                        TxtRoomname.Text = ""
                        TxtRoomtypecode.Text = ""
                        TxtFloorcode.Text = ""
                        TxtBuildcode.Text = ""
                        TxtDoccode.Text = ""
                        TxtDoctitle.Text = ""
                        TxtDocname.Text = ""
                        TxtDocaddr1.Text = ""
                        TxtDocaddr2.Text = ""
                        TxtDoctel.Text = ""
                        TxtDocfax.Text = ""
                        TxtDocemail.Text = ""
                        TxtDocwebsite.Text = ""
                        TxtDocidcard.Text = ""
                        TxtDocvisa.Text = ""
                        TxtDocpassport.Text = ""
                        TxtDocbirthday.Text = ""
                        TxtDocbranchcode.Text = ""
                        SetNationcode() '-- Nationcode
                        SetOcccode()  '-- Occcode
                        LbStatus.Text = ""
                        ComboRenttype.SelectedIndex = 0
                        ' The contract defaults to running from the first day of the current month
                        ' to today.
                        TxtBegindaycontract.DateTime = New Date(Date.Now.Year, Date.Now.Month, 1)
                        TxtEnddaycontract.DateTime = Date.Now
                        ComboCheckendday.SelectedIndex = 0
                        ' The shared mySetTax picks the default tax type. Only "3" also moves the
                        ' rent, water and electric tax-calculation combos to their second entry. A
                        ' value outside "1" to "3" leaves all four combos as they were.
                        If mySetTax = "1" Then
                            ComboTaxtype.SelectedIndex = 0
                            ComboRenttaxcalc.SelectedIndex = 0
                            ComboWatertaxcalc.SelectedIndex = 0
                            ComboElectrictaxcalc.SelectedIndex = 0
                        ElseIf mySetTax = "2" Then
                            ComboTaxtype.SelectedIndex = 1
                            ComboRenttaxcalc.SelectedIndex = 0
                            ComboWatertaxcalc.SelectedIndex = 0
                            ComboElectrictaxcalc.SelectedIndex = 0
                        ElseIf mySetTax = "3" Then
                            ComboTaxtype.SelectedIndex = 2
                            ComboRenttaxcalc.SelectedIndex = 1
                            ComboWatertaxcalc.SelectedIndex = 1
                            ComboElectrictaxcalc.SelectedIndex = 1
                        End If

                        ' Tax, water and electric rates default to the shared myTaxrate,
                        ' myWaterrate and myElectricrate values.
                        TxtTaxrate.Value = myTaxrate

                        ' The pay day defaults to today's day of the month.
                        TxtPayday.Value = Date.Now.Day
                        ' myCount is reused here to hold the current year. Under the "TH"
                        ' language, 543 is added, so a year value of 2000 is shown as 2543. The
                        ' check against 2500 skips the addition when the value is already 2500 or
                        ' more.
                        myCount = Date.Now.Year
                        TxtYear.Text = myCount
                        If myLanguage = "TH" Then
                            If myCount < 2500 Then TxtYear.Text = myCount + 543
                        End If

                        ' Month numbers 1 to 12 become combo indexes 0 to 11.
                        ComboMonth.SelectedIndex = Date.Now.Month - 1
                        TxtContractmin.Value = 0
                        ComboCardstatus.SelectedIndex = 0

                        TxtRentmoney.Value = 0
                        ComboWatertype.SelectedIndex = 0
                        TxtWatercondition.Text = ""
                        TxtWaterfixrate.Value = 0
                        TxtWaterrate.Value = myWaterrate
                        TxtWaterbegin.Value = 0

                        ComboElectrictype.SelectedIndex = 0
                        TxtElectriccondition.Text = ""
                        TxtElectricfixrate.Value = 0
                        TxtElectricrate.Value = myElectricrate
                        TxtElectricbegin.Value = 0

                        TxtTotalrecvdeposit.Value = 0
                        TxtTotalpaydeposit.Value = 0
                        TxtTotaldepositmoney.Value = 0

                        TxtTotalrecvreserve.Value = 0
                        TxtTotalpayreserve.Value = 0
                        TxtTotalreservemoney.Value = 0

                        TxtTotalrecvinsure.Value = 0
                        TxtTotalpayinsure.Value = 0
                        TxtTotalinsuremoney.Value = 0

                        TxtComments.Text = ""
                        ChkPrinttype.Checked = False

                        ' SetTemp runs after every default is set and before the room fields are
                        ' restored.
                        SetTemp() '-- Temp

                        TxtRoomcode.Text = mRoomcode
                        TxtRoomname.Text = mRoomname
                        TxtRoomtypecode.Text = mRoomtypecode
                        TxtBuildcode.Text = mBuildcode
                        TxtFloorcode.Text = mFloorcode
                        ' The rent field, reset to 0 earlier in this branch, ends up holding the
                        ' room's Price.
                        TxtRentmoney.Value = mPrice
                    End If


                Else

                    '-- Check RoomStatus
                    If mySqldr.Item("Roomstatus") = "NUS" Then
                        ' A "NUS" room is refused. The warning is shown, the room fields are
                        ' cleared, and the reader and connection are closed before leaving. The
                        ' Finally block still restores the cursor on this early exit.
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        TxtRoomcode.Text = ""
                        TxtRoomname.Text = ""
                        TxtRoomtypecode.Text = ""
                        TxtBuildcode.Text = ""
                        TxtFloorcode.Text = ""
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    End If

                    ' Any status other than "OCC" or "NUS" starts a new card on this room. The
                    ' room row is copied into its own locals before the reader closes.
                    mRoomcodex = mySqldr.Item("Roomcode")
                    mRoomnamex = mySqldr.Item("Roomname")
                    mRoomtypecodex = mySqldr.Item("Roomtypecode")
                    mBuildcodex = mySqldr.Item("Buildcode")
                    mFloorcodex = mySqldr.Item("Floorcode")
                    mPricex = mySqldr.Item("Price")

                    mySqldr.Close()   '--Close Table Room 

                    ' This block follows the same reset steps as the empty-Refdoc branch. It does
                    ' not first clear the room fields or the rent, because they are set from the
                    ' room row at the end.
                    TxtArcarddoc.Text = ""
                    SetGroupdoc()  '-- Groupdoc
                    TxtDays.DateTime = Date.Now
                    TxtTimes.Time = Timenow()

                    TxtContractday.DateTime = Date.Now
                    TxtDoccode.Text = ""
                    TxtDoctitle.Text = ""
                    TxtDocname.Text = ""
                    TxtDocaddr1.Text = ""
                    TxtDocaddr2.Text = ""
                    TxtDoctel.Text = ""
                    TxtDocfax.Text = ""
                    TxtDocemail.Text = ""
                    TxtDocwebsite.Text = ""
                    TxtDocidcard.Text = ""
                    TxtDocvisa.Text = ""
                    TxtDocpassport.Text = ""
                    TxtDocbirthday.Text = ""
                    TxtDocbranchcode.Text = ""
                    SetNationcode() '-- Nationcode
                    SetOcccode()  '-- Occcode
                    LbStatus.Text = ""
                    ComboRenttype.SelectedIndex = 0
                    TxtBegindaycontract.DateTime = New Date(Date.Now.Year, Date.Now.Month, 1)

                    TxtEnddaycontract.DateTime = Date.Now
                    ComboCheckendday.SelectedIndex = 0
                    If mySetTax = "1" Then
                        ComboTaxtype.SelectedIndex = 0
                        ComboRenttaxcalc.SelectedIndex = 0
                        ComboWatertaxcalc.SelectedIndex = 0
                        ComboElectrictaxcalc.SelectedIndex = 0
                    ElseIf mySetTax = "2" Then
                        ComboTaxtype.SelectedIndex = 1
                        ComboRenttaxcalc.SelectedIndex = 0
                        ComboWatertaxcalc.SelectedIndex = 0
                        ComboElectrictaxcalc.SelectedIndex = 0
                    ElseIf mySetTax = "3" Then
                        ComboTaxtype.SelectedIndex = 2
                        ComboRenttaxcalc.SelectedIndex = 1
                        ComboWatertaxcalc.SelectedIndex = 1
                        ComboElectrictaxcalc.SelectedIndex = 1
                    End If

                    ' Tax, water and electric rates default to the shared myTaxrate, myWaterrate
                    ' and myElectricrate values here as well.
                    TxtTaxrate.Value = myTaxrate

                    TxtPayday.Value = Date.Now.Day
                    ' The current year is shown, with 543 added under "TH" when the value is below
                    ' 2500, in the same way as the earlier branch.
                    myCount = Date.Now.Year
                    TxtYear.Text = myCount
                    If myLanguage = "TH" Then
                        If myCount < 2500 Then TxtYear.Text = myCount + 543
                    End If

                    ' Month numbers 1 to 12 become combo indexes 0 to 11.
                    ComboMonth.SelectedIndex = Date.Now.Month - 1
                    TxtContractmin.Value = 0
                    ComboCardstatus.SelectedIndex = 0

                    ComboWatertype.SelectedIndex = 0
                    TxtWatercondition.Text = ""
                    TxtWaterfixrate.Value = 0
                    TxtWaterrate.Value = myWaterrate
                    TxtWaterbegin.Value = 0

                    ComboElectrictype.SelectedIndex = 0
                    TxtElectriccondition.Text = ""
                    TxtElectricfixrate.Value = 0
                    TxtElectricrate.Value = myElectricrate
                    TxtElectricbegin.Value = 0

                    TxtTotalrecvdeposit.Value = 0
                    TxtTotalpaydeposit.Value = 0
                    TxtTotaldepositmoney.Value = 0

                    TxtTotalrecvreserve.Value = 0
                    TxtTotalpayreserve.Value = 0
                    TxtTotalreservemoney.Value = 0

                    TxtTotalrecvinsure.Value = 0
                    TxtTotalpayinsure.Value = 0
                    TxtTotalinsuremoney.Value = 0

                    TxtComments.Text = ""
                    ChkPrinttype.Checked = False

                    ' SetTemp runs before the room values are restored, so the room fields and
                    ' rent below are what remain.
                    SetTemp()

                    TxtRoomcode.Text = mRoomcodex
                    TxtRoomname.Text = mRoomnamex
                    TxtRoomtypecode.Text = mRoomtypecodex
                    TxtBuildcode.Text = mBuildcodex
                    TxtFloorcode.Text = mFloorcodex
                    TxtRentmoney.Value = mPricex

                End If

            End If

            ' Reached on every normal path except the "NUS" exit. It also closes the Roomcode
            ' reader when that query returned no rows.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            ' Any failure in the queries or in the field conversions is shown with mErrorMsg as a
            ' prefix. The reader and connection are then closed so the next call can start again.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mySqldr.Close()
            myConn.Close()
        Finally
            ' The wait cursor set at the start is restored on every path, including the early Exit
            ' Sub and the error path.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Function ParamMarker(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' Adds one string parameter through the shared IDbCommand interface, so the same call serves
    ''' all three providers. The name always gets an "@" prefix, matching ParamMarker's named form.
    ''' Under OleDb the name is not used for binding and only the order of calls matters.
    ''' </summary>
    Private Sub AddTextParameter(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As String)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@" & name
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub


End Class
