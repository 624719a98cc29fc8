' Builds the grid of electricity meter rows for a billing month by combining active tenant cards
' with earlier meter data, across OleDb, SQL Server or MySQL connections chosen by myDatabasetype.
' ShowElectricRefreshroom first checks that Electricmeterdetail has rows for the given payitem,
' and stops if not. It then walks every card in Arcardhead with Cardstatus 'N' and adds one row
' per card whose contract overlaps the month chosen in TxtYear and ComboMonth. The shared fields
' myConn, myCmd, myAdapter and mySqldr are reused for every query, so each reader is closed before
' the next command runs on the same connection.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports MySql.Data.Types
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty SeekDoc returns at once, before any connection is made and without touching
    ''' mChkLoop. SeekDoc is used only in the first query, as an existence check; the rows shown
    ''' come from Arcardhead.
    ''' </summary>
    Private Sub ShowElectricRefreshroom(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        ' mChkLoop stays False while loading and is set True only after the grid is bound without
        ' an exception.
        mChkLoop = False
        ' myDatabasetype selects the provider: 0 is OleDb, 1 is SQL Server, 2 is MySQL. Any other
        ' value leaves myConn as it was.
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
        Dim strSql As String = ""

        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()


            strSql = "Select * From Electricmeterdetail Where Payitem='" & Replace(SeekDoc, "'", "''") & "' Order By Roomcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            Dim rs As New DataSet
            myAdapter.Fill(rs, "Electricmeterdetail")
            ' When no detail rows exist for SeekDoc, the connection is closed and the grid keeps
            ' its previous data source.
            If rs.Tables("Electricmeterdetail").Rows.Count = 0 Then myConn.Close() : Exit Sub
            Dim rc As New DataSet
            Dim nrow As DataRow
            ' rc receives the Electricmeterdetail columns plus an Electrictype column aliased from
            ' Roomcode. The loop then adds rows to that table, and it becomes the grid source.
            strSql = "Select Electricmeterdetail.*, Roomcode As Electrictype From Electricmeterdetail "
            ' The literal payitem filter is there so the query supplies the column layout. rc only
            ' gets rows from this query if a stored payitem equals that literal.
            strSql &= " Where Payitem='XXXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myAdapter.Fill(rc, "Electricmeterdetail")

            strSql = "Select * From Arcardhead Where Cardstatus = 'N' Order by Roomcode,Arcarddoc"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            Dim rt As New DataSet
            myAdapter.Fill(rt, "Arcardhead")

            ' Each card in rt gets at most one row in rc. A card is skipped when its re-query
            ' returns nothing or its contract falls outside the month.
            For i As Integer = 0 To rt.Tables("Arcardhead").Rows.Count - 1
                strSql = "Select * From Arcardhead"
                strSql &= " Where Arcarddoc='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc").ToString(), "'", "''") & "' "
                strSql &= " And Roomcode='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Roomcode").ToString(), "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Read is called before HasRows is checked. On a match the reader is closed right
                ' away so that later commands can reuse myConn.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mySqldr.Close()
                    Dim iYear As Integer = CInt(TxtYear.Text)
                    ' A year below 2500 has 543 added. For example, 2024 typed into TxtYear
                    ' becomes 2567, and 2567 is kept as is.
                    If iYear < 2500 Then iYear = iYear + 543

                    Dim mstartDate As Date = CDate(rt.Tables("Arcardhead").Rows(i).Item("Begindaycontract"))
                    ' A null Enddaycontract becomes Date.MinValue. Under Checkendday 'Y' such a
                    ' card then fails the end-date test and is skipped.
                    Dim mendDate As Date = If(IsDBNull(rt.Tables("Arcardhead").Rows(i).Item("Enddaycontract")), Date.MinValue, rt.Tables("Arcardhead").Rows(i).Item("Enddaycontract"))
                    ' The string is parsed by CDate under the current culture's date format. It
                    ' assumes day/month/year order and a numeric ComboMonth.
                    Dim mDate As Date = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & iYear)
                    Dim mDate2 As Date = CDate("01" & "/" & CInt(ComboMonth.Text) & "/" & iYear)

                    ' mDate becomes the first day of the next month and mDate2 stays the first day
                    ' of the chosen month. For month 3 of 2567, that gives 01/04/2567 and
                    ' 01/03/2567.
                    mDate = mDate.AddMonths(1)

                    ' With Checkendday 'Y', the contract must start before the next month and end
                    ' after the first of the chosen month. With 'N', only the start is checked.
                    ' For example, a contract beginning 15/03/2567 qualifies for month 3 under
                    ' 'N'.
                    If (rt.Tables("Arcardhead").Rows(i).Item("Checkendday") = "Y" And mstartDate < mDate And mendDate > mDate2) _
                        Or (rt.Tables("Arcardhead").Rows(i).Item("Checkendday") = "N" And mstartDate < mDate) Then
                        ' Max(Items) gives the latest Arcardelectric entry for this card and room.
                        ' It is null when there are none, and iRow then stays 0.
                        strSql = "Select Max(Items) As Itemroom  From Arcardelectric "
                        strSql &= " Where Arcarddoc='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc").ToString(), "'", "''") & "' "
                        strSql &= " And Roomcode='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Roomcode").ToString(), "'", "''") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            Dim iRow As Integer = 0
                            If Not IsDBNull(mySqldr.Item("Itemroom")) Then iRow = CInt(mySqldr.Item("Itemroom"))
                            mySqldr.Close()
                            strSql = "Select * From Electricmeterdetail "
                            strSql &= " Where Arcarddoc='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc").ToString(), "'", "''") & "' "
                            strSql &= " And Roomcode='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Roomcode").ToString(), "'", "''") & "' "
                            ' The payitem key is the raw TxtYear text, a dash and the first two
                            ' characters of ComboMonth, e.g. "2567-03". It uses the typed year,
                            ' not the adjusted iYear.
                            strSql &= " And Payitem='" & Replace(TxtYear.Text, "'", "''") & "-" & Replace(Mid(Me.ComboMonth.Text, 1, 2), "'", "''") & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()

                            ' If a reading for this month already exists, its meter, unit, rate
                            ' and money values are copied unchanged, and only Roomcode, Arcarddoc
                            ' and Electrictype come from the card.
                            If mySqldr.HasRows = True Then
                                nrow = rc.Tables("Electricmeterdetail").NewRow
                                nrow.Item("Roomcode") = rt.Tables("Arcardhead").Rows(i).Item("Roomcode")
                                nrow.Item("Arcarddoc") = rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc")
                                nrow.Item("OldElectricmeter") = mySqldr.Item("OldElectricmeter")
                                nrow.Item("Electricmeter") = mySqldr.Item("Electricmeter")
                                nrow.Item("Electricmeterunit") = mySqldr.Item("Electricmeterunit")
                                nrow.Item("Electricrate") = mySqldr.Item("Electricrate")
                                nrow.Item("Electricmoney") = mySqldr.Item("Electricmoney")
                                nrow.Item("Electrictype") = rt.Tables("Arcardhead").Rows(i).Item("Electrictype")
                                rc.Tables("Electricmeterdetail").Rows.Add(nrow)
                            Else
                                mySqldr.Close()
                                strSql = "Select * From Arcardelectric"
                                strSql &= " Where Arcarddoc='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc").ToString(), "'", "''") & "' "
                                strSql &= " And Roomcode='" & Replace(rt.Tables("Arcardhead").Rows(i).Item("Roomcode").ToString(), "'", "''") & "' "
                                ' iRow is 0 when the card has no Arcardelectric entries. This
                                ' query then matches only an entry numbered 0.
                                strSql &= " And Items=" & iRow & ""
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = strSql
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()

                                If mySqldr.HasRows = True Then
                                    nrow = rc.Tables("Electricmeterdetail").NewRow
                                    nrow.Item("Roomcode") = rt.Tables("Arcardhead").Rows(i).Item("Roomcode")
                                    nrow.Item("Arcarddoc") = rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc")
                                    ' The previous end reading from the latest Arcardelectric
                                    ' entry becomes the starting reading for the new month. The
                                    ' current reading, units and rate start at zero.
                                    nrow.Item("OldElectricmeter") = mySqldr.Item("Electricendno")
                                    nrow.Item("Electricmeter") = 0
                                    nrow.Item("Electricmeterunit") = 0.0
                                    nrow.Item("Electricrate") = 0.0
                                    ' Only Electrictype 2 pre-fills money, from Electricfixrate.
                                    ' Types 1 and 3 start at zero, and any other type leaves
                                    ' Electricmoney unset.
                                    If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 1 Then nrow.Item("Electricmoney") = 0.0
                                    If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 2 Then nrow.Item("Electricmoney") = rt.Tables("Arcardhead").Rows(i).Item("Electricfixrate")
                                    If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 3 Then nrow.Item("Electricmoney") = 0.0
                                    nrow.Item("Electrictype") = rt.Tables("Arcardhead").Rows(i).Item("Electrictype")
                                    rc.Tables("Electricmeterdetail").Rows.Add(nrow)
                                Else
                                    nrow = rc.Tables("Electricmeterdetail").NewRow
                                    nrow.Item("Roomcode") = rt.Tables("Arcardhead").Rows(i).Item("Roomcode")
                                    nrow.Item("Arcarddoc") = rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc")
                                    ' With no Arcardelectric entry to carry forward, the card's
                                    ' Electricbegin reading is used as the old meter value.
                                    nrow.Item("OldElectricmeter") = rt.Tables("Arcardhead").Rows(i).Item("Electricbegin")
                                    nrow.Item("Electricmeter") = 0
                                    nrow.Item("Electricmeterunit") = 0.0
                                    nrow.Item("Electricrate") = 0.0
                                    If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 1 Then nrow.Item("Electricmoney") = 0.0
                                    If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 2 Then nrow.Item("Electricmoney") = rt.Tables("Arcardhead").Rows(i).Item("Electricfixrate")
                                    If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 3 Then nrow.Item("Electricmoney") = 0.0
                                    nrow.Item("Electrictype") = rt.Tables("Arcardhead").Rows(i).Item("Electrictype")
                                    rc.Tables("Electricmeterdetail").Rows.Add(nrow)

                                End If
                            End If

                            ' This closes whichever reader the inner branch left open before the
                            ' outer loop continues.
                            mySqldr.Close()

                        Else

                            ' This branch runs only if the Max query returned no row at all. The
                            ' card then starts from Electricbegin, as when no Arcardelectric entry
                            ' matched.
                            mySqldr.Close()

                            nrow = rc.Tables("Electricmeterdetail").NewRow
                            nrow.Item("Roomcode") = rt.Tables("Arcardhead").Rows(i).Item("Roomcode")
                            nrow.Item("Arcarddoc") = rt.Tables("Arcardhead").Rows(i).Item("Arcarddoc")
                            nrow.Item("OldElectricmeter") = rt.Tables("Arcardhead").Rows(i).Item("Electricbegin")
                            nrow.Item("Electricmeter") = 0
                            nrow.Item("Electricmeterunit") = 0.0
                            nrow.Item("Electricrate") = 0.0
                            If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 1 Then nrow.Item("Electricmoney") = 0.0
                            If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 2 Then nrow.Item("Electricmoney") = rt.Tables("Arcardhead").Rows(i).Item("Electricfixrate")
                            If rt.Tables("Arcardhead").Rows(i).Item("Electrictype") = 3 Then nrow.Item("Electricmoney") = 0.0
                            nrow.Item("Electrictype") = rt.Tables("Arcardhead").Rows(i).Item("Electrictype")
                            rc.Tables("Electricmeterdetail").Rows.Add(nrow)

                        End If
                    End If

                End If
                ' Closing here also covers cards that failed the date test or the re-query, so the
                ' next iteration can open a new reader.
                mySqldr.Close()
            Next
            ' Binding happens once, after every card is processed, and SetGrid then runs against
            ' the new source.
            GridControl.DataSource = rc.Tables("Electricmeterdetail")
            SetGrid()

            myConn.Close()

            mChkLoop = True
        Catch ex As Exception
            ' On any failure the message is prefixed with mErrorMsg and the connection is closed.
            ' mChkLoop stays False and the grid is not rebound.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try


    End Sub

End Class
