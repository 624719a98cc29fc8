' Loads one rental contract card, chosen by its document code, into this form. The header row
' fills the edit controls, a second lookup finds its group description, and several child tables
' filtered by the same code are bound to the form's grids. Every query runs over one connection
' that is opened at the start and closed at the end. They use the shared connection, command,
' reader and adapter objects, whose provider is chosen by myDatabasetype. The header reader must
' be closed before any later command runs, and each child query is given SeekCode again as its
' parameter value.
Imports TorriRio.myModule
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data
Imports System.Data.DataTable
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty code returns at once without opening a connection. Otherwise the header row is read
    ''' first, and the group and child tables are loaded only when that row exists. Any exception on
    ''' the way is reported in a message box, and controls already filled keep their new values.
    ''' </summary>
    Public Sub ShowArcard(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then Exit Sub
        '------------------
        Select Case myDatabasetype
            ' Provider objects are created anew on every call, so the command's parameter
            ' collection starts empty for the header query. Only the values 0, 1 and 2 select a
            ' provider.
            Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select
        '----------------
        Dim strselect As String = ""
        Dim myParam As String = "@Code"
        ' OleDb binds parameters by position with a ? placeholder, so the name passed to
        ' AddWithValue does not matter there. The SqlClient and MySql providers match the named
        ' @Code placeholder instead.
        If myDatabasetype = 0 Then myParam = "?"
        '----------------
        Try
            With myConn
                ' ConnectionString can only be changed while the connection is closed, so an open
                ' state left from earlier use is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '-------------
            strselect = "Select * From Arcardhead Where Arcarddoc=" & myParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strselect
                .Connection = myConn
                ' The command text carries only the placeholder, and the seek code travels as a
                ' parameter value.
                .Parameters.AddWithValue("@Code", SeekCode)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' Read moves to the first matching row, and HasRows then decides whether the form
                ' is filled. When it is False, the whole load is skipped and only the closes after
                ' this With block run.
                .Read()
                Dim MyGroupCode As String = ""
                If .HasRows = True Then
                    Me.Text = SetMode(mFormtext, "Edit")
                    '
                    TxtArcarddoc.Text = !Arcarddoc
                    ' The group code is kept in a local because this reader is closed before the
                    ' group lookup runs.
                    MyGroupCode = !Groupdoc
                    TxtDays.DateTime = !Days
                    TxtTimes.Time = !Times
                    TxtContractday.DateTime = !Contractday
                    TxtRoomcode.Text = !Roomcode
                    TxtRoomname.Text = !Roomname
                    TxtRoomtypecode.Text = !Roomtypecode
                    TxtFloorcode.Text = !Floorcode
                    TxtBuildcode.Text = !Buildcode
                    '
                    TxtDoccode.Text = !Doccode
                    TxtDoctitle.Text = !Doctitle
                    TxtDocname.Text = !Docname
                    TxtDocaddr1.Text = !Docaddr1
                    TxtDocaddr2.Text = !Docaddr2
                    TxtDoctel.Text = !Doctel
                    TxtDocfax.Text = !Docfax
                    TxtDocemail.Text = !Docemail
                    TxtDocwebsite.Text = !Docwebsite
                    '
                    TxtDocidcard.Text = !Docidcard
                    TxtDocvisa.Text = !Docvisa
                    TxtDocpassport.Text = !Docpassport
                    TxtDocbranchcode.Text = !Docbranchcode
                    ComboNationcode.Text = !Nationcode
                    ComboOcccode.Text = !Occcode
                    TxtDocbirthday.Text = !Docbirthday
                    ' A Renttype of "1" selects the first item, and any other value selects the
                    ' second.
                    If !Renttype = "1" Then
                        ComboRenttype.SelectedIndex = 0
                    Else
                        ComboRenttype.SelectedIndex = 1
                    End If
                    TxtBegindaycontract.DateTime = !Begindaycontract
                    TxtEnddaycontract.DateTime = !Enddaycontract
                    ' Only an exact "N" selects the first item, and every other value selects the
                    ' second.
                    If !Checkendday = "N" Then
                        ComboCheckendday.SelectedIndex = 0
                    Else
                        ComboCheckendday.SelectedIndex = 1
                    End If
                    ' Tax types "1" to "3" map to indexes 0 to 2. Any other value leaves the
                    ' combo's earlier selection in place.
                    If !Taxtype = "1" Then
                        ComboTaxtype.SelectedIndex = 0
                    ElseIf !Taxtype = "2" Then
                        ComboTaxtype.SelectedIndex = 1
                    ElseIf !Taxtype = "3" Then
                        ComboTaxtype.SelectedIndex = 2
                    End If
                    TxtTaxrate.Value = !Taxrate
                    TxtPayday.Value = !Payday
                    ' Beginpayitem is split by character position with 1-based Mid. Characters 1
                    ' to 4 give the year and characters 6 and 7 the month, so for a value shaped
                    ' like "yyyy/mm" the separator at position 5 is skipped.
                    ComboMonth.Text = Mid(!Beginpayitem, 6, 2)
                    TxtYear.Text = Mid(!Beginpayitem, 1, 4)
                    TxtContractmin.Value = !Contractmin
                    TxtRentmoney.Value = !Rentmoney
                    ComboRenttaxcalc.Text = !Renttaxcalc
                    ' Watertype is stored 1-based while SelectedIndex is 0-based, so a stored 1
                    ' selects the first item and a stored 2 the second.
                    ComboWatertype.SelectedIndex = !Watertype - 1
                    ComboWatertaxcalc.Text = !Watertaxcalc
                    TxtWatercondition.Text = !Watercondition
                    TxtWaterfixrate.Value = !Waterfixrate
                    TxtWaterrate.Value = !Waterrate
                    TxtWaterbegin.Value = !Waterbegin
                    ' The electric type uses the same shift from a 1-based stored value to a
                    ' 0-based index as the water type.
                    ComboElectrictype.SelectedIndex = !Electrictype - 1
                    ComboElectrictaxcalc.Text = !Electrictaxcalc
                    TxtElectriccondition.Text = !Electriccondition
                    TxtElectricfixrate.Value = !Electricfixrate
                    TxtElectricrate.Value = !Electricrate
                    TxtElectricbegin.Value = !Electricbegin
                    TxtTotalrecvdeposit.Value = !Totalrecvdeposit
                    TxtTotalpaydeposit.Value = !Totalpaydeposit
                    TxtTotaldepositmoney.Value = !Totaldepositmoney
                    TxtTotalrecvreserve.Value = !Totalrecvreserve
                    TxtTotalpayreserve.Value = !Totalpayreserve
                    TxtTotalreservemoney.Value = !Totalreservemoney
                    TxtTotalrecvinsure.Value = !Totalrecvinsure
                    TxtTotalpayinsure.Value = !Totalpayinsure
                    TxtTotalinsuremoney.Value = !Totalinsuremoney
                    ' Status codes N, R, O and C map to items 0 to 3. The label shows the selected
                    ' item's text from its fifth character on, so a 10-character item text yields
                    ' its last 6 characters. N is shown in blue and the other three codes in red.
                    ' An unknown code leaves both the combo and the label unchanged.
                    If !Cardstatus = "N" Then
                        ComboCardstatus.SelectedIndex = 0
                        LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                        LbStatus.ForeColor = Color.Blue
                    ElseIf !Cardstatus = "R" Then
                        ComboCardstatus.SelectedIndex = 1
                        LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                        LbStatus.ForeColor = Color.Red
                    ElseIf !Cardstatus = "O" Then
                        ComboCardstatus.SelectedIndex = 2
                        LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                        LbStatus.ForeColor = Color.Red
                    ElseIf !Cardstatus = "C" Then
                        ComboCardstatus.SelectedIndex = 3
                        LbStatus.Text = Mid(ComboCardstatus.Text, 5, ComboCardstatus.Text.Length - 4)
                        LbStatus.ForeColor = Color.Red
                    End If
                    TxtComments.Text = !Comments
                    '-----------
                    .Close()
                    '-----------
                    strselect = "Select * From Groupdoc Where Groupdoc=" & myParam & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strselect
                        .Connection = myConn
                        ' myCmd is reused, so its earlier @Code parameter must be removed.
                        ' Otherwise the group query would carry two parameters, and under OleDb
                        ' the header code would bind to the placeholder by position.
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Code", MyGroupCode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' A group that is found is shown as "code = description", and a
                            ' missing group clears the text.
                            ComboGroupdoc.Text = !Groupdoc & " = " & !Groupdocdes
                        Else
                            ComboGroupdoc.Text = ""
                        End If
                        '-----------
                        .Close()
                    End With
                    '-----------
                    '-------
                    Dim myRecordCount As Integer = 0
                    ' Each child table gets a fresh adapter built for the current provider over
                    ' the connection that is already open. Fill leaves an open connection open, so
                    ' every table is read on that same connection. The adapter's command is new,
                    ' so it needs its own @Code parameter, which is again SeekCode.
                    strselect = "Select * From Arcardroommoney Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    ' A new DataSet for each table keeps each grid bound to its own table. The
                    ' table name passed to Fill is the one read back for DataSource.
                    Dim mysdt As New DataSet
                    myAdapter.Fill(mysdt, "Arcardroommoney")
                    GridControl.DataSource = mysdt.Tables("Arcardroommoney")
                    myRecordCount = mysdt.Tables("Arcardroommoney").Rows.Count
                    '------------
                    strselect = "Select * From Arcarddetail Where Arcarddoc=" & myParam & " Order by Payitem"
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Arcarddetail")
                    GridControlCarddetail.DataSource = mysdt.Tables("Arcarddetail")
                    '------------
                    strselect = "Select * From Maintainroom Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Maintainroom")
                    GridControlMaintainroom.DataSource = mysdt.Tables("Maintainroom")
                    '------------
                    strselect = "Select * From Arcardwater Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Arcardwater")
                    GridControlWater.DataSource = mysdt.Tables("Arcardwater")
                    '-------
                    strselect = "Select * From Arcardelectric Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Arcardelectric")
                    GridControlElectric.DataSource = mysdt.Tables("Arcardelectric")
                    '-------
                    strselect = "Select * From Arcardinroom Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Arcardinroom")
                    GridControlGuest.DataSource = mysdt.Tables("Arcardinroom")
                    '-------
                    strselect = "Select * From Arcomplain Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Arcomplain")
                    GridControlComplaint.DataSource = mysdt.Tables("Arcomplain")
                    '------------
                    strselect = "Select * From Maintainroom Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Maintainroom")
                    GridControlMaintainroom.DataSource = mysdt.Tables("Maintainroom")
                    '------------
                    strselect = "Select * From Reservemoney Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Reservemoney")
                    GridControlReserve.DataSource = mysdt.Tables("Reservemoney")
                    ' After rebinding, the footer totals are recalculated so they match the rows
                    ' just loaded. The insurance and deposit grids below are refreshed the same
                    ' way.
                    GridViewReserve.UpdateTotalSummary()
                    '------------
                    strselect = "Select * From Insuremoney Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Insuremoney")
                    GridControlInsure.DataSource = mysdt.Tables("Insuremoney")
                    GridViewInsure.UpdateTotalSummary()
                    '------------
                    strselect = "Select * From Depositmoney Where Arcarddoc=" & myParam & " "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(strselect, myConn)
                        Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(strselect, myConn)
                        Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(strselect, myConn)
                    End Select
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Code", SeekCode)
                    mysdt = New DataSet
                    myAdapter.Fill(mysdt, "Depositmoney")
                    GridControlDeposit.DataSource = mysdt.Tables("Depositmoney")
                    GridViewDeposit.UpdateTotalSummary()
                    '------
                    myFormParameterStrA = ""
                End If
            End With
            '------------
            mySqldr.Close()
            ' The reader close just above matters in the not-found path, where the header reader
            ' is still open. Closing the connection means the next call starts from a closed
            ' state.
            myConn.Close()

        Catch ex As Exception
            ' Any failure is shown with the mErrorMsg prefix, whether it comes from a missing
            ' column, a DBNull conversion or a connection error. The connection is then closed so
            ' a later call can set its ConnectionString again.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            '------------
            myConn.Close()

        End Try
    End Sub
End Class
