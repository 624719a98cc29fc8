Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves changes to an existing contract. It runs a series of checks first, then does all
    ''' writes in one transaction: it frees the room the contract held before, marks the room now
    ''' entered as occupied, rewrites the Arcardhead row, and replaces the Arcardroommoney and
    ''' Arcardinroom rows with the rows in the two grids. Last, it writes an "E" log entry and
    ''' commits. SaveData calls it when the mode taken from the caption is not "A".
    ''' </summary>
    Private Sub EditData()
        ' SaveData lets a user through with either the add right or the edit right, so this line
        ' checks the edit right on its own.
        If mCanedit = "N" Then Exit Sub
        ' Trim makes a document number of only spaces count as empty, so it gets the same warning
        ' as a blank one.
        If Trim(TxtArcarddoc.Text).Length = 0 Then
            ' The document number is needed because every query below selects or updates by
            ' Arcarddoc.
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The room code is needed because the room update and every inserted grid row use
        ' TxtRoomcode.
        If Trim(TxtRoomcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' If the user answers No, the method exits before any connection is opened, so nothing
        ' needs cleaning up.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' A connection and a command are built for the provider in myDatabasetype. The SaveLog
            ' call near the end casts them back to the same provider types, so the two Select Case
            ' blocks must stay in step.
            Select Case myDatabasetype
                Case Is = 0
                    myConn = New OleDbConnection()
                    myCmd = New OleDbCommand()
                    myDbType = OleDbType.Empty
                Case Is = 1
                    myConn = New SqlConnection()
                    myCmd = New SqlCommand()
                    myDbType = SqlDbType.BigInt
                Case Is = 2
                    myConn = New MySqlConnection()
                    myCmd = New MySqlCommand()
                    myDbType = MySqlDbType.Decimal
            End Select
            ' i and k count rows in the money grid and the guest grid, and each row's Items number
            ' comes from them.
            Dim i As Integer
            Dim k As Integer
            Dim mySQL As String = ""
            Try
                With myConn
                    ' The connection string cannot be changed while the connection is open, so an
                    ' open connection is closed first.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' ParamMark gives the placeholder for each named value, and the matching "@"
                ' parameter is added below. This first read only checks that the contract exists
                ' and is done before any transaction.
                mySQL = "Select * From  Arcardhead Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    mySqldr = .ExecuteReader
                End With
                ' Read is called only so the reader moves to its first row. HasRows then tells
                ' whether the query found any row at all.
                mySqldr.Read()
                ' If the document is not found, the method stops before any write. The reader and
                ' the connection are closed here, and Finally closes the connection again without
                ' harm.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
                ' The Refdoc<>'' filter returns the room only when some contract already holds it.
                ' A free room gives no row and passes the check.
                mySQL = "Select * From  Roomcode Where Roomcode=" & ParamMark("Roomcode") & "  "
                mySQL = mySQL & " And Refdoc<>''  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' The room may only be taken if it is free or already held by this contract.
                    ' For example, if room R1 has Refdoc C2 and C1 is being edited, the warning is
                    ' shown and nothing is saved.
                    If mySqldr.Item("Refdoc") <> TxtArcarddoc.Text Then
                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mySqldr.Close()
                ' The transaction starts only after the checks, so every insert, update and delete
                ' below, and the log entry, commit or roll back as one unit.
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' The header is read again inside the transaction to get the room it holds now,
                ' before the header update below replaces it.
                mySQL = "Select * From  Arcardhead Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' mRoomcode is the room stored before this edit. That room is freed with an
                    ' empty Refdoc and status EMP. If the room has not changed, the next update
                    ' marks it OCC again, so the net result is still occupied by this contract.
                    Dim mRoomcode As String = mySqldr.Item("Roomcode")
                    ' The reader must be closed before ExecuteNonQuery can run on the same
                    ' connection.
                    mySqldr.Close()
                    mySQL = "Update Roomcode Set "
                    mySQL = mySQL & " Refdoc =" & "'" & "" & "',"
                    mySQL = mySQL & " Roomstatus = 'EMP' "
                    mySQL = mySQL & " Where Roomcode=" & ParamMark("Roomcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Roomcode", mRoomcode)
                        .ExecuteNonQuery()
                    End With
                End If
                ' When a row was found, the reader was already closed above. This call closes it
                ' in the case where no row was found.
                mySqldr.Close()
                ' Example: the contract moves from R1 to R2. R1 was set to EMP with an empty
                ' Refdoc above, and R2 now gets Refdoc set to this document and status OCC.
                mySQL = "Update Roomcode Set "
                mySQL = mySQL & " Refdoc =" & ParamMark("Refdoc") & ","
                mySQL = mySQL & " Roomstatus = 'OCC' "
                mySQL = mySQL & " Where Roomcode=" & ParamMark("Roomcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", TxtArcarddoc.Text)
                    .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                    .ExecuteNonQuery()
                End With
                ' The text values are sent as parameters. Taxrate, Payday, Contractmin, Rentmoney
                ' and the water and electric rate and begin values are written straight into the
                ' SQL text from the Value of each control.
                mySQL = "Update Arcardhead Set "
                mySQL = mySQL & "Groupdoc=" & ParamMark("Groupdoc") & ","
                mySQL = mySQL & "Days=" & ParamMark("Days") & ","
                mySQL = mySQL & "Times=" & ParamMark("Times") & ","
                mySQL = mySQL & "Contractday=" & ParamMark("Contractday") & ","
                mySQL = mySQL & "Doccode=" & ParamMark("Doccode") & ","
                mySQL = mySQL & "Doctitle=" & ParamMark("Doctitle") & ","
                mySQL = mySQL & "Docname=" & ParamMark("Docname") & ","
                mySQL = mySQL & "Docaddr1=" & ParamMark("Docaddr1") & ","
                mySQL = mySQL & "Docaddr2=" & ParamMark("Docaddr2") & ","
                mySQL = mySQL & "Doctel=" & ParamMark("Doctel") & ","
                mySQL = mySQL & "Docfax=" & ParamMark("Docfax") & ","
                mySQL = mySQL & "Docemail=" & ParamMark("Docemail") & ","
                mySQL = mySQL & "Docwebsite=" & ParamMark("Docwebsite") & ","
                mySQL = mySQL & "Docidcard=" & ParamMark("Docidcard") & ","
                mySQL = mySQL & "Docbranchcode=" & ParamMark("Docbranchcode") & ","
                mySQL = mySQL & "Docvisa=" & ParamMark("Docvisa") & ","
                mySQL = mySQL & "Docpassport=" & ParamMark("Docpassport") & ","
                mySQL = mySQL & "Nationcode=" & ParamMark("Nationcode") & ","
                mySQL = mySQL & "Occcode=" & ParamMark("Occcode") & ","
                mySQL = mySQL & "Docbirthday=" & ParamMark("Docbirthday") & ","
                mySQL = mySQL & "Renttype=" & ParamMark("Renttype") & ","
                mySQL = mySQL & "Begindaycontract=" & ParamMark("Begindaycontract") & ","
                mySQL = mySQL & "Enddaycontract=" & ParamMark("Enddaycontract") & ","
                mySQL = mySQL & "Checkendday=" & ParamMark("Checkendday") & ","
                mySQL = mySQL & "Taxtype=" & ParamMark("Taxtype") & ","
                mySQL = mySQL & "Taxrate=" & TxtTaxrate.Value & ","
                mySQL = mySQL & "Payday=" & TxtPayday.Value & ","
                mySQL = mySQL & "Beginpayitem=" & ParamMark("Beginpayitem") & ","
                mySQL = mySQL & "Contractmin=" & TxtContractmin.Value & ","
                mySQL = mySQL & "Rentmoney=" & TxtRentmoney.Value & ","
                mySQL = mySQL & "Renttaxcalc=" & ParamMark("Renttaxcalc") & ","
                mySQL = mySQL & "Watertype=" & ParamMark("Watertype") & ","
                mySQL = mySQL & "Watertaxcalc=" & ParamMark("Watertaxcalc") & ","
                mySQL = mySQL & "Watercondition=" & ParamMark("Watercondition") & ","
                mySQL = mySQL & "Waterfixrate=" & TxtWaterfixrate.Value & ","
                mySQL = mySQL & "Waterrate=" & TxtWaterrate.Value & ","
                mySQL = mySQL & "Waterbegin=" & TxtWaterbegin.Value & ","
                mySQL = mySQL & "Electrictype=" & ParamMark("Electrictype") & ","
                mySQL = mySQL & "Electrictaxcalc=" & ParamMark("Electrictaxcalc") & ","
                mySQL = mySQL & "Electriccondition=" & ParamMark("Electriccondition") & ","
                mySQL = mySQL & "Electricfixrate=" & TxtElectricfixrate.Value & ","
                mySQL = mySQL & "Electricrate=" & TxtElectricrate.Value & ","
                mySQL = mySQL & "Electricbegin=" & TxtElectricbegin.Value & ","
                mySQL = mySQL & "Comments=" & ParamMark("Comments") & ","
                mySQL = mySQL & "Usercode=" & ParamMark("Usercode") & ","
                mySQL = mySQL & "Username=" & ParamMark("Username") & " "
                mySQL = mySQL & "Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                ' The AddWithValue calls follow the order of the placeholders in the SQL text.
                ' OleDb binds parameters by position, not by name, so the order must match
                ' whenever a field is added or moved.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Groupdoc", GetGroupdoc())
                    ' The date fields pass through CheckDate before they are stored. Docbirthday
                    ' is sent as plain text from its control.
                    .Parameters.AddWithValue("@Days", CheckDate(TxtDays.DateTime))
                    .Parameters.AddWithValue("@Times", TxtTimes.Text)
                    .Parameters.AddWithValue("@Contractday", CheckDate(TxtContractday.DateTime))
                    .Parameters.AddWithValue("@Doccode", TxtDoccode.Text)
                    .Parameters.AddWithValue("@Doctitle", TxtDoctitle.Text)
                    .Parameters.AddWithValue("@Docname", TxtDocname.Text)
                    .Parameters.AddWithValue("@Docaddr1", TxtDocaddr1.Text)
                    .Parameters.AddWithValue("@Docaddr2", TxtDocaddr2.Text)
                    .Parameters.AddWithValue("@Doctel", TxtDoctel.Text)
                    .Parameters.AddWithValue("@Docfax", TxtDocfax.Text)
                    .Parameters.AddWithValue("@Docemail", TxtDocemail.Text)
                    .Parameters.AddWithValue("@Docwebsite", TxtDocwebsite.Text)
                    .Parameters.AddWithValue("@Docidcard", TxtDocidcard.Text)
                    .Parameters.AddWithValue("@Docbranchcode", TxtDocbranchcode.Text)
                    .Parameters.AddWithValue("@Docvisa", TxtDocvisa.Text)
                    .Parameters.AddWithValue("@Docpassport", TxtDocpassport.Text)
                    .Parameters.AddWithValue("@Nationcode", ComboNationcode.Text)
                    .Parameters.AddWithValue("@Occcode", ComboOcccode.Text)
                    .Parameters.AddWithValue("@Docbirthday", TxtDocbirthday.Text)
                    ' Mid(...,1,1) keeps only the first character of the combo text, so an item
                    ' shown as "X something" is stored as "X". The same rule holds for
                    ' Checkendday, Taxtype and the tax-calc and type combos below.
                    .Parameters.AddWithValue("@Renttype", Mid(ComboRenttype.Text, 1, 1))
                    .Parameters.AddWithValue("@Begindaycontract", CheckDate(TxtBegindaycontract.DateTime))
                    .Parameters.AddWithValue("@Enddaycontract", CheckDate(TxtEnddaycontract.DateTime))
                    .Parameters.AddWithValue("@Checkendday", Mid(ComboCheckendday.Text, 1, 1))
                    .Parameters.AddWithValue("@Taxtype", Mid(ComboTaxtype.Text, 1, 1))
                    ' Beginpayitem is the year text and the month text joined by a hyphen, so its
                    ' form depends on what the month combo shows.
                    .Parameters.AddWithValue("@Beginpayitem", TxtYear.Text & "-" & ComboMonth.Text)
                    .Parameters.AddWithValue("@Renttaxcalc", Mid(ComboRenttaxcalc.Text, 1, 1))
                    .Parameters.AddWithValue("@Watertype", Mid(ComboWatertype.Text, 1, 1))
                    .Parameters.AddWithValue("@Watertaxcalc", Mid(ComboWatertaxcalc.Text, 1, 1))
                    .Parameters.AddWithValue("@Watercondition", TxtWatercondition.Text)
                    .Parameters.AddWithValue("@Electrictype", Mid(ComboElectrictype.Text, 1, 1))
                    .Parameters.AddWithValue("@Electrictaxcalc", Mid(ComboElectrictaxcalc.Text, 1, 1))
                    .Parameters.AddWithValue("@Electriccondition", TxtElectriccondition.Text)
                    .Parameters.AddWithValue("@Comments", TxtComments.Text)
                    ' Joining with "" turns a Nothing user code or name into an empty string, so
                    ' the parameter is never given Nothing.
                    .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                    .Parameters.AddWithValue("@Username", "" & myUserName)
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    .ExecuteNonQuery()
                End With
                ' The money rows are replaced, not merged. All rows for this contract are deleted,
                ' then the grid's rows are inserted again, so a row removed in the grid disappears
                ' from the table.
                mySQL = "Delete From Arcardroommoney "
                mySQL = mySQL & "Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    .ExecuteNonQuery()
                End With
                ' Values are read from the focused row. The loop sets focus to the first row, then
                ' moves it down one row each pass, so each pass reads the row that matches i.
                GridView.MoveFirst()
                For i = 0 To GridView.RowCount - 1
                    ' Rows with an empty Acccode are skipped, but i still advances. Items can
                    ' therefore have gaps: if rows 1 and 3 are filled and row 2 is blank, the
                    ' stored Items are 1 and 3.
                    If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                        mySQL = "Insert Into Arcardroommoney (Roomcode, Arcarddoc, Items, Acccode, Accdes, Acctype, Paytype,"
                        mySQL = mySQL & " Quan, Usecount, Price, Sumprice, Taxcalc) "
                        mySQL = mySQL & " Values (" & ParamMark("Roomcode") & ","
                        mySQL = mySQL & ParamMark("Arcarddoc") & ","
                        mySQL = mySQL & ParamMark("Items") & ","
                        mySQL = mySQL & ParamMark("Acccode") & ","
                        mySQL = mySQL & ParamMark("Accdes") & ","
                        mySQL = mySQL & ParamMark("Acctype") & ","
                        mySQL = mySQL & ParamMark("Paytype") & ","
                        ' Quan, Price and Sumprice go into the SQL text as they are, not as
                        ' parameters. That is why only the ParamMark fields have AddWithValue
                        ' calls below.
                        mySQL = mySQL & "" & GridView.GetFocusedDataRow().Item("Quan") & ","
                        mySQL = mySQL & ParamMark("Usecount") & ","
                        mySQL = mySQL & "" & GridView.GetFocusedDataRow().Item("Price") & ","
                        mySQL = mySQL & "" & GridView.GetFocusedDataRow().Item("Sumprice") & ","
                        mySQL = mySQL & ParamMark("Taxcalc") & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                            .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                            ' Addition runs before string joining, so i = 0 gives the text "1".
                            ' Item numbers start at 1.
                            .Parameters.AddWithValue("@Items", "" & i + 1)
                            .Parameters.AddWithValue("@Acccode", "" & GridView.GetFocusedRowCellValue("Acccode"))
                            .Parameters.AddWithValue("@Accdes", "" & GridView.GetFocusedDataRow().Item("Accdes"))
                            .Parameters.AddWithValue("@Acctype", "" & GridView.GetFocusedDataRow().Item("Acctype"))
                            .Parameters.AddWithValue("@Paytype", "" & GridView.GetFocusedDataRow().Item("Paytype"))
                            .Parameters.AddWithValue("@Usecount", "" & GridView.GetFocusedDataRow().Item("Usecount"))
                            ' Taxcalc is stored as the first character of the grid value, like the
                            ' tax-calc combos on the header.
                            .Parameters.AddWithValue("@Taxcalc", Mid(GridView.GetFocusedDataRow().Item("Taxcalc"), 1, 1))
                            .ExecuteNonQuery()
                        End With
                    End If
                    GridView.MoveNext()
                Next i
                ' Focus goes back to the first row so the grid is left at the top after the loop
                ' has moved through it.
                GridView.MoveFirst()
                ' Guests are replaced in the same way as the money rows: delete all rows for the
                ' contract, then insert one row for each grid row that has an Arcode.
                mySQL = "Delete From Arcardinroom "
                mySQL = mySQL & "Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    .ExecuteNonQuery()
                End With
                GridViewGuest.MoveFirst()
                For k = 0 To GridViewGuest.RowCount - 1
                    ' A guest row with an empty Arcode is skipped, and k still advances, so guest
                    ' Items can have gaps just as money Items can.
                    If GridViewGuest.GetFocusedRowCellValue("Arcode") <> "" Then
                        mySQL = "Insert Into Arcardinroom (Roomcode, Arcarddoc, Items, Arcode, Artitle, Arname,"
                        mySQL = mySQL & " Arnickname, Artel, Arfax, Aremail) "
                        mySQL = mySQL & " Values (" & ParamMark("Roomcode") & ","
                        mySQL = mySQL & ParamMark("Arcarddoc") & ","
                        mySQL = mySQL & ParamMark("Items") & ","
                        mySQL = mySQL & ParamMark("Arcode") & ","
                        mySQL = mySQL & ParamMark("Artitle") & ","
                        mySQL = mySQL & ParamMark("Arname") & ","
                        mySQL = mySQL & ParamMark("Arnickname") & ","
                        mySQL = mySQL & ParamMark("Artel") & ","
                        mySQL = mySQL & ParamMark("Arfax") & ","
                        mySQL = mySQL & ParamMark("Aremail") & ") "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                            .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                            ' As with the money rows, k + 1 is worked out before the join, so the
                            ' first grid row is stored as Items "1".
                            .Parameters.AddWithValue("@Items", "" & k + 1)
                            .Parameters.AddWithValue("@Arcode", "" & GridViewGuest.GetFocusedRowCellValue("Arcode"))
                            .Parameters.AddWithValue("@Artitle", "" & GridViewGuest.GetFocusedDataRow().Item("Artitle"))
                            .Parameters.AddWithValue("@Arname", "" & GridViewGuest.GetFocusedDataRow().Item("Arname"))
                            .Parameters.AddWithValue("@Arnickname", "" & GridViewGuest.GetFocusedDataRow().Item("Arnickname"))
                            .Parameters.AddWithValue("@Artel", "" & GridViewGuest.GetFocusedDataRow().Item("Artel"))
                            .Parameters.AddWithValue("@Arfax", "" & GridViewGuest.GetFocusedDataRow().Item("Arfax"))
                            .Parameters.AddWithValue("@Aremail", "" & GridViewGuest.GetFocusedDataRow().Item("Aremail"))
                            .ExecuteNonQuery()
                        End With
                    End If
                    GridViewGuest.MoveNext()
                Next k
                GridViewGuest.MoveFirst()
                ' The log entry is written on the same connection, command and transaction, so it
                ' is committed or rolled back together with the edit. Each DirectCast must match
                ' the provider chosen at the top.
                Select Case myDatabasetype
                    Case Is = 0
                        SaveLogAccess(Me.Text, Me.Name, TxtArcarddoc.Text, "E", "", DirectCast(myConn, OleDbConnection), DirectCast(myCmd, OleDbCommand), DirectCast(myTr, OleDbTransaction))
                    Case Is = 1
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcarddoc.Text, "E", "", DirectCast(myConn, SqlConnection), DirectCast(myCmd, SqlCommand), DirectCast(myTr, SqlTransaction))
                    Case Is = 2
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcarddoc.Text, "E", "", DirectCast(myConn, MySqlConnection), DirectCast(myCmd, MySqlCommand), DirectCast(myTr, MySqlTransaction))
                End Select
                ' Commit comes only after every write and the log entry have worked. Any exception
                ' before this point leaves nothing saved.
                myTr.Commit()
                myConn.Close()
                ' The form is cleared only when myClearText is "Y". Otherwise the saved values
                ' stay on screen.
                If myClearText = "Y" Then
                    ClearText()
                End If
            Catch ex As Exception
                ' The error is shown first, then the transaction is rolled back. If the failure
                ' came before BeginTransaction, myTr is not a live transaction for this edit and
                ' Rollback can throw. The empty Catch stops that second error from reaching the
                ' user.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    myTr.Rollback()
                Catch
                End Try
            Finally
                ' Finally also runs on the Exit Sub paths inside Try, so the connection is closed
                ' on every way out of this block, including ones that already closed it.
                myConn.Close()
            End Try
        End If
    End Sub

End Class
