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
        If mCanadd = "N" Then
            Exit Sub
        End If
        If Trim(TxtArcarddoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If Trim(TxtRoomcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = vbNo Then
            Exit Sub
        End If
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
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSQL = "Select * From  Arcardhead Where Arcarddoc='" & TxtArcarddoc.Text & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            mSQL = "Select * From  Roomcode Where Roomcode='" & TxtRoomcode.Text & "'  "
            mSQL += " And Refdoc<>''  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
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

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    mSQL = "Select * From Docno "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtArcarddoc.Text = Trim(mySqldr("Arcarddocref")) & RunDigit(mySqldr("Arcarddocrun") + 1)
                        mNewDocrun = mySqldr("Arcarddocrun")
                        mNewDocrun = mNewDocrun + 1
                        mySqldr.Close()

                        mSQL = "Update Docno Set Arcarddocrun=" & mNewDocrun & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If
            mSQL = " Insert Into Arcardhead (Arcarddoc, Groupdoc, Days, Times, Contractday, Roomcode, Roomname, Roomtypecode, "
            mSQL += " Floorcode, Buildcode, Doccode, Doctitle, Docname, Docaddr1, Docaddr2, Doctel, Docfax, Docemail, "
            mSQL += " Docwebsite, Docidcard, Docbranchcode, Docvisa, Docpassport, Nationcode, Occcode, Docbirthday, "
            mSQL += " Renttype, Begindaycontract, Enddaycontract, Checkendday, Taxtype, Taxrate, Payday, Beginpayitem, "
            mSQL += " Contractmin, Cardstatus, Rentmoney, Renttaxcalc, Watertype, Watertaxcalc, Watercondition, Waterfixrate, Waterrate, Waterbegin, "
            mSQL += " Electrictype, Electrictaxcalc, Electriccondition, Electricfixrate, Electricrate, Electricbegin, Totalrecvdeposit, Totalpaydeposit, "
            mSQL += " Totaldepositmoney, Totalrecvreserve, Totalpayreserve, Totalreservemoney, Totalrecvinsure, Totalpayinsure, "
            mSQL += " Totalinsuremoney, Comments, Usercode, Username) "
            mSQL += " Values ('" & TxtArcarddoc.Text & "',"
            mSQL += "'" & GetGroupdoc() & "',"
            mSQL += "'" & CheckDate(TxtDays.DateTime) & "',"
            mSQL += "'" & TxtTimes.Text & "',"
            mSQL += "'" & CheckDate(TxtContractday.DateTime) & "',"
            mSQL += "'" & TxtRoomcode.Text & "',"
            mSQL += "'" & TxtRoomname.Text & "',"
            mSQL += "'" & TxtRoomtypecode.Text & "',"
            mSQL += "'" & TxtFloorcode.Text & "',"
            mSQL += "'" & TxtBuildcode.Text & "',"
            mSQL += "'" & TxtDoccode.Text & "',"
            mSQL += "'" & TxtDoctitle.Text & "',"
            mSQL += "'" & TxtDocname.Text & "',"
            mSQL += "'" & TxtDocaddr1.Text & "',"
            mSQL += "'" & TxtDocaddr2.Text & "',"
            mSQL += "'" & TxtDoctel.Text & "',"
            mSQL += "'" & TxtDocfax.Text & "',"
            mSQL += "'" & TxtDocemail.Text & "',"
            mSQL += "'" & TxtDocwebsite.Text & "',"
            mSQL += "'" & TxtDocidcard.Text & "',"
            mSQL += "'" & TxtDocbranchcode.Text & "',"
            mSQL += "'" & TxtDocvisa.Text & "',"
            mSQL += "'" & TxtDocpassport.Text & "',"
            mSQL += "'" & ComboNationcode.Text & "',"
            mSQL += "'" & ComboOcccode.Text & "',"
            mSQL += "'" & TxtDocbirthday.Text & "',"
            mSQL += "'" & Mid(ComboRenttype.Text, 1, 1) & "',"
            mSQL += "'" & CheckDate(TxtBegindaycontract.DateTime) & "',"
            mSQL += "'" & CheckDate(TxtEnddaycontract.DateTime) & "',"
            mSQL += "'" & Mid(ComboCheckendday.Text, 1, 1) & "',"
            mSQL += "'" & Mid(ComboTaxtype.Text, 1, 1) & "',"
            mSQL += "" & TxtTaxrate.Value & ","
            mSQL += "" & TxtPayday.Value & ","
            mSQL += "'" & TxtYear.Text & "-" & ComboMonth.Text & "',"
            mSQL += "" & TxtContractmin.Value & ","
            mSQL += "'N',"
            mSQL += "" & TxtRentmoney.Value & ","
            mSQL += "'" & Mid(ComboRenttaxcalc.Text, 1, 1) & "',"
            mSQL += "'" & Mid(ComboWatertype.Text, 1, 1) & "',"
            mSQL += "'" & Mid(ComboWatertaxcalc.Text, 1, 1) & "',"
            mSQL += "'" & TxtWatercondition.Text & "',"
            mSQL += "" & TxtWaterfixrate.Value & ","
            mSQL += "" & TxtWaterrate.Value & ","
            mSQL += "" & TxtWaterbegin.Value & ","
            mSQL += "'" & Mid(ComboElectrictype.Text, 1, 1) & "',"
            mSQL += "'" & Mid(ComboElectrictaxcalc.Text, 1, 1) & "',"
            mSQL += "'" & TxtElectriccondition.Text & "',"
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
            mSQL += "'" & TxtComments.Text & "',"
            mSQL += "'" & myUserCode & "',"
            mSQL += "'" & myUserName & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mSQL = "Update Roomcode Set "
            mSQL += " Refdoc ='" & TxtArcarddoc.Text & "',"
            mSQL += " Roomstatus = 'OCC' "
            mSQL += " Where Roomcode='" & TxtRoomcode.Text & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Dim RC As Integer
            GridView.MoveFirst()
            For RC = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                    mSQL = "Insert Into Arcardroommoney (Roomcode, Arcarddoc, Items, Acccode, Accdes, Acctype, Paytype,"
                    mSQL += " Quan, Usecount, Price, Sumprice, Taxcalc) "
                    mSQL += " Values ('" & TxtRoomcode.Text & "',"
                    mSQL += "'" & TxtArcarddoc.Text & "',"
                    mSQL += "'" & RC + 1 & "',"
                    mSQL += "'" & GridView.GetFocusedRowCellValue("Acccode") & "',"
                    mSQL += "'" & GridView.GetFocusedDataRow()("Accdes") & "',"
                    mSQL += "'" & GridView.GetFocusedDataRow()("Acctype") & "',"
                    mSQL += "'" & GridView.GetFocusedDataRow()("Paytype") & "',"
                    mSQL += "" & GridView.GetFocusedDataRow()("Quan") & ","
                    mSQL += "'" & GridView.GetFocusedDataRow()("Usecount") & "',"
                    mSQL += "" & GridView.GetFocusedDataRow()("Price") & ","
                    mSQL += "" & GridView.GetFocusedDataRow()("Sumprice") & ","
                    mSQL += "'" & Mid(GridView.GetFocusedDataRow()("Taxcalc"), 1, 1) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            Dim RC1 As Integer
            GridViewGuest.MoveFirst()
            For RC1 = 0 To GridViewGuest.RowCount - 1
                If GridViewGuest.GetFocusedRowCellValue("Arcode") <> "" Then
                    mSQL = "Insert Into Arcardinroom (Roomcode, Arcarddoc, Items, Arcode, Artitle, Arname,"
                    mSQL += " Arnickname, Artel, Arfax, Aremail) "
                    mSQL += " Values ('" & TxtRoomcode.Text & "',"
                    mSQL += "'" & TxtArcarddoc.Text & "',"
                    mSQL += "'" & RC1 + 1 & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedRowCellValue("Arcode") & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedDataRow()("Artitle") & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedDataRow()("Arname") & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedDataRow()("Arnickname") & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedDataRow()("Artel") & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedDataRow()("Arfax") & "',"
                    mSQL += "'" & GridViewGuest.GetFocusedDataRow()("Aremail") & "') "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewGuest.MoveNext()
            Next
            GridViewGuest.MoveFirst()

            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtArcarddoc.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtArcarddoc.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtArcarddoc.Text, "A", "", myConn, myCmd, myTr)
            End Select

            myTr.Commit()
            mySqldr.close
            myConn.Close()
            If myClearText = "Y" Then ClearText() Else Text = SetMode(mFormtext, "Edit")
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
 End Class
