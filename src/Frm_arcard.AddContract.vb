Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports Stimulsoft.Report

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'SECTION 2 :  Public Methods or Private Methods
    Private Sub AddData()
        ' Only the add right is checked here. A user who may edit but not add leaves before any
        ' check, message or database work.
        If mCanadd = "N" Then
            Exit Sub
        End If
        ' Both the document number and the room code must be non-blank after trimming. The number
        ' is required even when it is later replaced by one generated from Docno.
        If Trim(TxtArcarddoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(TxtRoomcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The user confirms before any connection is opened, so answering No changes nothing.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
            Exit Sub
        End If
        ' The provider classes follow myDatabasetype: 0 for OleDb, 1 for SQL Server, 2 for MySQL.
        ' Any other value creates no new objects and reuses whatever myConn and myCmd already
        ' hold.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select
        Dim mSQL As String = ""
        Dim ds As New DataSet
        Dim mNewDocrun As Integer
        Try
            With myConn
                ' ConnectionString can only be set while the connection is closed, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The duplicate test uses the number as it stands in TxtArcarddoc at this point,
            ' before any number is generated. A match shows mDupMsg and returns with nothing
            ' written.
            mSQL = "Select * From  Arcardhead Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Parameters.Clear()
                ' The parameter is added under the "@Arcarddoc" name. With OleDb, parameters bind
                ' by position, so each AddWithValue must follow the order of the marks in the SQL
                ' text.
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            ' HasRows is tested after Read. It is true when at least one row matched.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' A room counts as taken when its Refdoc is not empty. The Update further down sets
            ' Refdoc to the new card number, which is what this test finds later. A NULL Refdoc
            ' does not satisfy <>'' in SQL, so such a room counts as free.
            mSQL = "Select * From  Roomcode Where Roomcode=" & ParamMark("Roomcode") & "  "
            mSQL += " And Refdoc<>''  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The transaction starts only after both checks pass. Every write below uses myTr, so
            ' the run counter, the card, its rows and the log are committed or rolled back
            ' together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' A number is generated only when both myRunDoc and mChkrundoc are "Y". Otherwise the
            ' typed number is saved as it is.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Only the first row returned from Docno is read. Its Arcarddocref prefix and
                    ' its run counter plus one form the new number. With a counter of 41, the
                    ' number becomes the prefix followed by RunDigit(42), and Docno is updated to
                    ' 42.
                    mSQL = "Select * From Docno "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtArcarddoc.Text = Trim(mySqldr("Arcarddocref")) & RunDigit(mySqldr("Arcarddocrun") + 1)
                        mNewDocrun = mySqldr("Arcarddocrun")
                        mNewDocrun = mNewDocrun + 1
                        ' The reader is closed before the Update because the same connection and
                        ' command run both statements, and only one open reader is used at a time.
                        mySqldr.Close()

                        ' The Update has no Where clause, so every Docno row takes the new
                        ' counter. A rollback in the Catch block undoes the increment if a later
                        ' insert fails.
                        mSQL = "Update Docno Set Arcarddocrun=" & mNewDocrun & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' This close also covers the case where Docno returned no row. The document
                    ' number then stays as typed.
                    mySqldr.Close()
                End If
            End If
            ' The column list and the Values list must stay in the same order. Numeric fields are
            ' written straight into the SQL text from the editors' Value, and Cardstatus is the
            ' literal 'N'. Only the remaining columns use parameter marks, so the AddWithValue
            ' list below skips the numeric columns.
            mSQL = " Insert Into Arcardhead (Arcarddoc, Groupdoc, Days, Times, Contractday, Roomcode, Roomname, Roomtypecode, "
            mSQL += " Floorcode, Buildcode, Doccode, Doctitle, Docname, Docaddr1, Docaddr2, Doctel, Docfax, Docemail, "
            mSQL += " Docwebsite, Docidcard, Docbranchcode, Docvisa, Docpassport, Nationcode, Occcode, Docbirthday, "
            mSQL += " Renttype, Begindaycontract, Enddaycontract, Checkendday, Taxtype, Taxrate, Payday, Beginpayitem, "
            mSQL += " Contractmin, Cardstatus, Rentmoney, Renttaxcalc, Watertype, Watertaxcalc, Watercondition, Waterfixrate, Waterrate, Waterbegin, "
            mSQL += " Electrictype, Electrictaxcalc, Electriccondition, Electricfixrate, Electricrate, Electricbegin, Totalrecvdeposit, Totalpaydeposit, "
            mSQL += " Totaldepositmoney, Totalrecvreserve, Totalpayreserve, Totalreservemoney, Totalrecvinsure, Totalpayinsure, "
            mSQL += " Totalinsuremoney, Comments, Usercode, Username) "
            mSQL += " Values (" & ParamMark("Arcarddoc") & ","
            mSQL += "" & ParamMark("Groupdoc") & ","
            mSQL += "" & ParamMark("Days") & ","
            mSQL += "" & ParamMark("Times") & ","
            mSQL += "" & ParamMark("Contractday") & ","
            mSQL += "" & ParamMark("Roomcode") & ","
            mSQL += "" & ParamMark("Roomname") & ","
            mSQL += "" & ParamMark("Roomtypecode") & ","
            mSQL += "" & ParamMark("Floorcode") & ","
            mSQL += "" & ParamMark("Buildcode") & ","
            mSQL += "" & ParamMark("Doccode") & ","
            mSQL += "" & ParamMark("Doctitle") & ","
            mSQL += "" & ParamMark("Docname") & ","
            mSQL += "" & ParamMark("Docaddr1") & ","
            mSQL += "" & ParamMark("Docaddr2") & ","
            mSQL += "" & ParamMark("Doctel") & ","
            mSQL += "" & ParamMark("Docfax") & ","
            mSQL += "" & ParamMark("Docemail") & ","
            mSQL += "" & ParamMark("Docwebsite") & ","
            mSQL += "" & ParamMark("Docidcard") & ","
            mSQL += "" & ParamMark("Docbranchcode") & ","
            mSQL += "" & ParamMark("Docvisa") & ","
            mSQL += "" & ParamMark("Docpassport") & ","
            mSQL += "" & ParamMark("Nationcode") & ","
            mSQL += "" & ParamMark("Occcode") & ","
            mSQL += "" & ParamMark("Docbirthday") & ","
            mSQL += "" & ParamMark("Renttype") & ","
            mSQL += "" & ParamMark("Begindaycontract") & ","
            mSQL += "" & ParamMark("Enddaycontract") & ","
            mSQL += "" & ParamMark("Checkendday") & ","
            mSQL += "" & ParamMark("Taxtype") & ","
            mSQL += "" & TxtTaxrate.Value & ","
            mSQL += "" & TxtPayday.Value & ","
            mSQL += "" & ParamMark("Beginpayitem") & ","
            mSQL += "" & TxtContractmin.Value & ","
            ' Every new card starts with Cardstatus 'N'.
            mSQL += "'N',"
            mSQL += "" & TxtRentmoney.Value & ","
            mSQL += "" & ParamMark("Renttaxcalc") & ","
            mSQL += "" & ParamMark("Watertype") & ","
            mSQL += "" & ParamMark("Watertaxcalc") & ","
            mSQL += "" & ParamMark("Watercondition") & ","
            mSQL += "" & TxtWaterfixrate.Value & ","
            mSQL += "" & TxtWaterrate.Value & ","
            mSQL += "" & TxtWaterbegin.Value & ","
            mSQL += "" & ParamMark("Electrictype") & ","
            mSQL += "" & ParamMark("Electrictaxcalc") & ","
            mSQL += "" & ParamMark("Electriccondition") & ","
            mSQL += "" & TxtElectricfixrate.Value & ","
            mSQL += "" & TxtElectricrate.Value & ","
            mSQL += "" & TxtElectricbegin.Value & ","
            mSQL += "" & TxtTotalrecvdeposit.Value & ","
            mSQL += "" & TxtTotalpaydeposit.Value & ","
            mSQL += "" & TxtTotaldepositmoney.Value & ","
            mSQL += "" & TxtTotalrecvreserve.Value & ","
            mSQL += "" & TxtTotalpayreserve.Value & ","
            mSQL += "" & TxtTotalreservemoney.Value & ","
            mSQL += "" & TxtTotalrecvinsure.Value & ","
            mSQL += "" & TxtTotalpayinsure.Value & ","
            mSQL += "" & TxtTotalinsuremoney.Value & ","
            mSQL += "" & ParamMark("Comments") & ","
            mSQL += "" & ParamMark("Usercode") & ","
            mSQL += "" & ParamMark("Username") & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' The parameters are added in the same order as their marks in the Values list,
                ' which matters for OleDb's positional binding. The numeric columns have no
                ' parameters because their values are already in the text.
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                ' Several of these values come from helpers of the form: GetGroupdoc for the
                ' group, and CheckDate for the date pickers.
                .Parameters.AddWithValue("@Groupdoc", GetGroupdoc())
                .Parameters.AddWithValue("@Days", CheckDate(TxtDays.DateTime))
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Contractday", CheckDate(TxtContractday.DateTime))
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue("@Roomname", TxtRoomname.Text)
                .Parameters.AddWithValue("@Roomtypecode", TxtRoomtypecode.Text)
                .Parameters.AddWithValue("@Floorcode", TxtFloorcode.Text)
                .Parameters.AddWithValue("@Buildcode", TxtBuildcode.Text)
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
                ' Mid(text, 1, 1) stores only the first character of the combo text. For a combo
                ' showing "M = Monthly", the value saved is "M". The same rule applies to the
                ' other type and tax-calc combos.
                .Parameters.AddWithValue("@Renttype", Mid(ComboRenttype.Text, 1, 1))
                .Parameters.AddWithValue("@Begindaycontract", CheckDate(TxtBegindaycontract.DateTime))
                .Parameters.AddWithValue("@Enddaycontract", CheckDate(TxtEnddaycontract.DateTime))
                .Parameters.AddWithValue("@Checkendday", Mid(ComboCheckendday.Text, 1, 1))
                .Parameters.AddWithValue("@Taxtype", Mid(ComboTaxtype.Text, 1, 1))
                ' Beginpayitem is stored as text: the year box, a hyphen, then the month combo
                ' text.
                .Parameters.AddWithValue("@Beginpayitem", TxtYear.Text & "-" & ComboMonth.Text)
                .Parameters.AddWithValue("@Renttaxcalc", Mid(ComboRenttaxcalc.Text, 1, 1))
                .Parameters.AddWithValue("@Watertype", Mid(ComboWatertype.Text, 1, 1))
                .Parameters.AddWithValue("@Watertaxcalc", Mid(ComboWatertaxcalc.Text, 1, 1))
                .Parameters.AddWithValue("@Watercondition", TxtWatercondition.Text)
                .Parameters.AddWithValue("@Electrictype", Mid(ComboElectrictype.Text, 1, 1))
                .Parameters.AddWithValue("@Electrictaxcalc", Mid(ComboElectrictaxcalc.Text, 1, 1))
                .Parameters.AddWithValue("@Electriccondition", TxtElectriccondition.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                ' Prefixing with "" turns a Nothing user code or name into an empty string.
                .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                .Parameters.AddWithValue("@Username", "" & myUserName)
                .ExecuteNonQuery()
            End With

            ' The Update marks the room 'OCC' and links it to this card through Refdoc. This is
            ' the state the room check above treats as taken.
            mSQL = "Update Roomcode Set "
            mSQL += " Refdoc =" & ParamMark("Refdoc") & ","
            mSQL += " Roomstatus = 'OCC' "
            mSQL += " Where Roomcode=" & ParamMark("Roomcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtArcarddoc.Text)
                .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                .ExecuteNonQuery()
            End With

            ' The loop walks the grid by moving the focused row. Each pass reads values through
            ' the focused-row methods, so MoveFirst before the loop and MoveNext at the end of
            ' each pass must stay paired with it.
            Dim RC As Integer
            GridView.MoveFirst()
            For RC = 0 To GridView.RowCount - 1
                ' Rows with a blank Acccode are skipped, but Items still comes from the loop
                ' counter, so numbering keeps gaps. If rows 1 and 3 are filled and row 2 is blank,
                ' Items are "1" and "3".
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    mSQL = "Insert Into Arcardroommoney (Roomcode, Arcarddoc, Items, Acccode, Accdes, Acctype, Paytype,"
                    mSQL += " Quan, Usecount, Price, Sumprice, Taxcalc) "
                    mSQL += " Values (" & ParamMark("Roomcode") & ","
                    mSQL += "" & ParamMark("Arcarddoc") & ","
                    mSQL += "" & ParamMark("Items") & ","
                    mSQL += "" & ParamMark("Acccode") & ","
                    mSQL += "" & ParamMark("Accdes") & ","
                    mSQL += "" & ParamMark("Acctype") & ","
                    mSQL += "" & ParamMark("Paytype") & ","
                    ' Quan, Price and Sumprice are written into the SQL text from the focused data
                    ' row. The other values go through parameters in mark order.
                    mSQL += "" & GridView.GetFocusedDataRow()("Quan") & ","
                    mSQL += "" & ParamMark("Usecount") & ","
                    mSQL += "" & GridView.GetFocusedDataRow()("Price") & ","
                    mSQL += "" & GridView.GetFocusedDataRow()("Sumprice") & ","
                    mSQL += "" & ParamMark("Taxcalc") & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                        .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                        .Parameters.AddWithValue("@Items", "" & RC + 1)
                        .Parameters.AddWithValue("@Acccode", "" & GridView.GetFocusedRowCellValue("Acccode"))
                        .Parameters.AddWithValue("@Accdes", "" & GridView.GetFocusedDataRow()("Accdes"))
                        .Parameters.AddWithValue("@Acctype", "" & GridView.GetFocusedDataRow()("Acctype"))
                        .Parameters.AddWithValue("@Paytype", "" & GridView.GetFocusedDataRow()("Paytype"))
                        .Parameters.AddWithValue("@Usecount", "" & GridView.GetFocusedDataRow()("Usecount"))
                        ' Only the first character of the row's Taxcalc value is stored, as with
                        ' the header combos.
                        .Parameters.AddWithValue("@Taxcalc", Mid(GridView.GetFocusedDataRow()("Taxcalc"), 1, 1))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            ' Focus goes back to the first row so the grid does not stay on its last row after the
            ' save.
            GridView.MoveFirst()

            Dim RC1 As Integer
            GridViewGuest.MoveFirst()
            ' The guest grid follows the same focus-walking pattern. A row is saved only when
            ' Arcode is non-blank, and Items again comes from the loop position.
            For RC1 = 0 To GridViewGuest.RowCount - 1
                If GridViewGuest.GetFocusedRowCellValue("Arcode") <> "" Then
                    mSQL = "Insert Into Arcardinroom (Roomcode, Arcarddoc, Items, Arcode, Artitle, Arname,"
                    mSQL += " Arnickname, Artel, Arfax, Aremail) "
                    mSQL += " Values (" & ParamMark("Roomcode") & ","
                    mSQL += "" & ParamMark("Arcarddoc") & ","
                    mSQL += "" & ParamMark("Items") & ","
                    mSQL += "" & ParamMark("Arcode") & ","
                    mSQL += "" & ParamMark("Artitle") & ","
                    mSQL += "" & ParamMark("Arname") & ","
                    mSQL += "" & ParamMark("Arnickname") & ","
                    mSQL += "" & ParamMark("Artel") & ","
                    mSQL += "" & ParamMark("Arfax") & ","
                    mSQL += "" & ParamMark("Aremail") & ") "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Roomcode", TxtRoomcode.Text)
                        .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                        .Parameters.AddWithValue("@Items", "" & RC1 + 1)
                        .Parameters.AddWithValue("@Arcode", "" & GridViewGuest.GetFocusedRowCellValue("Arcode"))
                        .Parameters.AddWithValue("@Artitle", "" & GridViewGuest.GetFocusedDataRow()("Artitle"))
                        .Parameters.AddWithValue("@Arname", "" & GridViewGuest.GetFocusedDataRow()("Arname"))
                        .Parameters.AddWithValue("@Arnickname", "" & GridViewGuest.GetFocusedDataRow()("Arnickname"))
                        .Parameters.AddWithValue("@Artel", "" & GridViewGuest.GetFocusedDataRow()("Artel"))
                        .Parameters.AddWithValue("@Arfax", "" & GridViewGuest.GetFocusedDataRow()("Arfax"))
                        .Parameters.AddWithValue("@Aremail", "" & GridViewGuest.GetFocusedDataRow()("Aremail"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewGuest.MoveNext()
            Next
            GridViewGuest.MoveFirst()

            ' The log call receives action "A", the card number, and the open connection, command
            ' and transaction, with one variant per database type.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtArcarddoc.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtArcarddoc.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtArcarddoc.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' The commit runs only after the header, the room update, both grids and the log have
            ' all executed without an exception.
            myTr.Commit()
            mySqldr.close
            myConn.Close()
            ' When myClearText is "Y", the form is cleared for the next card. Otherwise the title
            ' is switched to Edit mode with SetMode and the saved values stay on screen.
            If myClearText = "Y" Then ClearText() Else Text = SetMode(mFormtext, "Edit")
        Catch ex As Exception
            ' Any failure reaches this block, including a failure in the checks before the
            ' transaction began.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' If the failure came before BeginTransaction, myTr may be Nothing or an earlier
            ' transaction. The inner Try swallows the Rollback error so that the message above
            ' stays the only report.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every path out of the Try, including the early Exit Sub after a
            ' duplicate or a taken room. The connection is therefore always closed when the method
            ' ends.
            myConn.Close()
        End Try
    End Sub
 End Class
