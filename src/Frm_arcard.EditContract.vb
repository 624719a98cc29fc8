Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtArcarddoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Trim(TxtRoomcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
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
            Dim i As Integer
            Dim k As Integer
            Dim mySQL As String = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                mySQL = "Select * From  Arcardhead Where Arcarddoc='" & TxtArcarddoc.Text & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
                mySQL = "Select * From  Roomcode Where Roomcode='" & TxtRoomcode.Text & "'  "
                mySQL = mySQL & " And Refdoc<>''  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If mySqldr.Item("Refdoc") <> TxtArcarddoc.Text Then
                        MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        mySqldr.Close()
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                mySqldr.Close()
                myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                mySQL = "Select * From  Arcardhead Where Arcarddoc='" & TxtArcarddoc.Text & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Dim mRoomcode As String = mySqldr.Item("Roomcode")
                    mySqldr.Close()
                    mySQL = "Update Roomcode Set "
                    mySQL = mySQL & " Refdoc =" & "'" & "" & "',"
                    mySQL = mySQL & " Roomstatus = 'EMP' "
                    mySQL = mySQL & " Where Roomcode='" & mRoomcode & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
                mySqldr.Close()
                mySQL = "Update Roomcode Set "
                mySQL = mySQL & " Refdoc =" & "'" & TxtArcarddoc.Text & "',"
                mySQL = mySQL & " Roomstatus = 'OCC' "
                mySQL = mySQL & " Where Roomcode='" & TxtRoomcode.Text & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                mySQL = "Update Arcardhead Set "
                mySQL = mySQL & "Groupdoc=" & "'" & GetGroupdoc() & "',"
                mySQL = mySQL & "Days=" & "'" & CheckDate(TxtDays.DateTime) & "',"
                mySQL = mySQL & "Times=" & "'" & TxtTimes.Text & "',"
                mySQL = mySQL & "Contractday=" & "'" & CheckDate(TxtContractday.DateTime) & "',"
                mySQL = mySQL & "Doccode=" & "'" & TxtDoccode.Text & "',"
                mySQL = mySQL & "Doctitle=" & "'" & TxtDoctitle.Text & "',"
                mySQL = mySQL & "Docname=" & "'" & TxtDocname.Text & "',"
                mySQL = mySQL & "Docaddr1=" & "'" & TxtDocaddr1.Text & "',"
                mySQL = mySQL & "Docaddr2=" & "'" & TxtDocaddr2.Text & "',"
                mySQL = mySQL & "Doctel=" & "'" & TxtDoctel.Text & "',"
                mySQL = mySQL & "Docfax=" & "'" & TxtDocfax.Text & "',"
                mySQL = mySQL & "Docemail=" & "'" & TxtDocemail.Text & "',"
                mySQL = mySQL & "Docwebsite=" & "'" & TxtDocwebsite.Text & "',"
                mySQL = mySQL & "Docidcard=" & "'" & TxtDocidcard.Text & "',"
                mySQL = mySQL & "Docbranchcode=" & "'" & TxtDocbranchcode.Text & "',"
                mySQL = mySQL & "Docvisa=" & "'" & TxtDocvisa.Text & "',"
                mySQL = mySQL & "Docpassport=" & "'" & TxtDocpassport.Text & "',"
                mySQL = mySQL & "Nationcode=" & "'" & ComboNationcode.Text & "',"
                mySQL = mySQL & "Occcode=" & "'" & ComboOcccode.Text & "',"
                mySQL = mySQL & "Docbirthday=" & "'" & TxtDocbirthday.Text & "',"
                mySQL = mySQL & "Renttype=" & "'" & Mid(ComboRenttype.Text, 1, 1) & "',"
                mySQL = mySQL & "Begindaycontract=" & "'" & CheckDate(TxtBegindaycontract.DateTime) & "',"
                mySQL = mySQL & "Enddaycontract=" & "'" & CheckDate(TxtEnddaycontract.DateTime) & "',"
                mySQL = mySQL & "Checkendday=" & "'" & Mid(ComboCheckendday.Text, 1, 1) & "',"
                mySQL = mySQL & "Taxtype=" & "'" & Mid(ComboTaxtype.Text, 1, 1) & "',"
                mySQL = mySQL & "Taxrate=" & TxtTaxrate.Value & ","
                mySQL = mySQL & "Payday=" & TxtPayday.Value & ","
                mySQL = mySQL & "Beginpayitem=" & "'" & TxtYear.Text & "-" & ComboMonth.Text & "',"
                mySQL = mySQL & "Contractmin=" & TxtContractmin.Value & ","
                mySQL = mySQL & "Rentmoney=" & TxtRentmoney.Value & ","
                mySQL = mySQL & "Renttaxcalc=" & "'" & Mid(ComboRenttaxcalc.Text, 1, 1) & "',"
                mySQL = mySQL & "Watertype=" & "'" & Mid(ComboWatertype.Text, 1, 1) & "',"
                mySQL = mySQL & "Watertaxcalc=" & "'" & Mid(ComboWatertaxcalc.Text, 1, 1) & "',"
                mySQL = mySQL & "Watercondition=" & "'" & TxtWatercondition.Text & "',"
                mySQL = mySQL & "Waterfixrate=" & TxtWaterfixrate.Value & ","
                mySQL = mySQL & "Waterrate=" & TxtWaterrate.Value & ","
                mySQL = mySQL & "Waterbegin=" & TxtWaterbegin.Value & ","
                mySQL = mySQL & "Electrictype=" & "'" & Mid(ComboElectrictype.Text, 1, 1) & "',"
                mySQL = mySQL & "Electrictaxcalc=" & "'" & Mid(ComboElectrictaxcalc.Text, 1, 1) & "',"
                mySQL = mySQL & "Electriccondition=" & "'" & TxtElectriccondition.Text & "',"
                mySQL = mySQL & "Electricfixrate=" & TxtElectricfixrate.Value & ","
                mySQL = mySQL & "Electricrate=" & TxtElectricrate.Value & ","
                mySQL = mySQL & "Electricbegin=" & TxtElectricbegin.Value & ","
                mySQL = mySQL & "Comments=" & "'" & TxtComments.Text & "',"
                mySQL = mySQL & "Usercode=" & "'" & myUserCode & "',"
                mySQL = mySQL & "Username=" & "'" & myUserName & "' "
                mySQL = mySQL & "Where Arcarddoc='" & TxtArcarddoc.Text & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                mySQL = "Delete From Arcardroommoney "
                mySQL = mySQL & "Where Arcarddoc='" & TxtArcarddoc.Text & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                GridView.MoveFirst()
                For i = 0 To GridView.RowCount - 1
                    If GridView.GetFocusedRowCellValue("Acccode") <> "" Then
                        mySQL = "Insert Into Arcardroommoney (Roomcode, Arcarddoc, Items, Acccode, Accdes, Acctype, Paytype,"
                        mySQL = mySQL & " Quan, Usecount, Price, Sumprice, Taxcalc) "
                        mySQL = mySQL & " Values ('" & TxtRoomcode.Text & "',"
                        mySQL = mySQL & "'" & TxtArcarddoc.Text & "',"
                        mySQL = mySQL & "'" & i + 1 & "',"
                        mySQL = mySQL & "'" & GridView.GetFocusedRowCellValue("Acccode") & "',"
                        mySQL = mySQL & "'" & GridView.GetFocusedDataRow().Item("Accdes") & "',"
                        mySQL = mySQL & "'" & GridView.GetFocusedDataRow().Item("Acctype") & "',"
                        mySQL = mySQL & "'" & GridView.GetFocusedDataRow().Item("Paytype") & "',"
                        mySQL = mySQL & "" & GridView.GetFocusedDataRow().Item("Quan") & ","
                        mySQL = mySQL & "'" & GridView.GetFocusedDataRow().Item("Usecount") & "',"
                        mySQL = mySQL & "" & GridView.GetFocusedDataRow().Item("Price") & ","
                        mySQL = mySQL & "" & GridView.GetFocusedDataRow().Item("Sumprice") & ","
                        mySQL = mySQL & "'" & Mid(GridView.GetFocusedDataRow().Item("Taxcalc"), 1, 1) & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    GridView.MoveNext()
                Next i
                GridView.MoveFirst()
                mySQL = "Delete From Arcardinroom "
                mySQL = mySQL & "Where Arcarddoc='" & TxtArcarddoc.Text & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                GridViewGuest.MoveFirst()
                For k = 0 To GridViewGuest.RowCount - 1
                    If GridViewGuest.GetFocusedRowCellValue("Arcode") <> "" Then
                        mySQL = "Insert Into Arcardinroom (Roomcode, Arcarddoc, Items, Arcode, Artitle, Arname,"
                        mySQL = mySQL & " Arnickname, Artel, Arfax, Aremail) "
                        mySQL = mySQL & " Values ('" & TxtRoomcode.Text & "',"
                        mySQL = mySQL & "'" & TxtArcarddoc.Text & "',"
                        mySQL = mySQL & "'" & k + 1 & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedRowCellValue("Arcode") & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedDataRow().Item("Artitle") & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedDataRow().Item("Arname") & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedDataRow().Item("Arnickname") & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedDataRow().Item("Artel") & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedDataRow().Item("Arfax") & "',"
                        mySQL = mySQL & "'" & GridViewGuest.GetFocusedDataRow().Item("Aremail") & "') "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    GridViewGuest.MoveNext()
                Next k
                GridViewGuest.MoveFirst()
                Select Case myDatabasetype
                    Case Is = 0
                        SaveLogAccess(Me.Text, Me.Name, TxtArcarddoc.Text, "E", "", DirectCast(myConn, OleDbConnection), DirectCast(myCmd, OleDbCommand), DirectCast(myTr, OleDbTransaction))
                    Case Is = 1
                        SaveLogSQLServer(Me.Text, Me.Name, TxtArcarddoc.Text, "E", "", DirectCast(myConn, SqlConnection), DirectCast(myCmd, SqlCommand), DirectCast(myTr, SqlTransaction))
                    Case Is = 2
                        SaveLogMySQL(Me.Text, Me.Name, TxtArcarddoc.Text, "E", "", DirectCast(myConn, MySqlConnection), DirectCast(myCmd, MySqlCommand), DirectCast(myTr, MySqlTransaction))
                End Select
                myTr.Commit()
                myConn.Close()
                If myClearText = "Y" Then
                    ClearText()
                End If
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    myTr.Rollback()
                Catch
                End Try
            Finally
                myConn.Close()
            End Try
        End If
    End Sub

End Class
