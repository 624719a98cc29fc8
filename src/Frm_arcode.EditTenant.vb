' Saves edits to an existing customer record and its child lists in one database transaction.
' EditData first checks the edit permission, a non-empty code and the user's confirmation. It then
' picks the provider from myModule.myDatabasetype and checks that the row exists. Next it updates
' the main Arcode row and writes its picture as a separate update. Last, it replaces every
' Arcontract and Arcar child row with the rows now in the two grids. AddParam binds each value to
' the shared myModule.myCmd, so every statement clears that command's parameters before it is
' built.
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Data.DataTable
Imports System.IO
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Components
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        ' A value of "N" in mCanedit blocks editing; any other value, including an empty one, lets
        ' it through.
        If mCanedit = "N" Then Exit Sub
        If Trim(TxtArcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Provider 0 is OleDb, 1 is SqlClient and 2 is MySql. The local myDbType is never
        ' assigned, so the module field gets that enum type's default value. Later code reads
        ' members such as Binary or Image through this field.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
                Dim myDbType As OleDb.OleDbType
                myModule.myDbType = myDbType
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
                Dim myDbType As SqlDbType
                myModule.myDbType = myDbType
            Case 2
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
                Dim myDbType As MySql.Data.MySqlClient.MySqlDbType
                myModule.myDbType = myDbType
        End Select

        Dim mStr As String = ""
        Try
            With myModule.myConn
                ' The connection object was just created, but the state check lets the block also
                ' cope with a connection that is already open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            ' Every statement below runs inside this ReadCommitted transaction, so the main row
            ' and both child tables are saved together or not at all.
            myModule.myTr = myModule.myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Clearing first makes AddParam restart its numbering at @p0 for this statement.
            myModule.myCmd.Parameters.Clear()
            mStr = "Select * From  Arcode Where Arcode=" & AddParam(TxtArcode.Text)
            With myModule.myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mStr
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                myModule.mySqldr = .ExecuteReader
            End With
            ' HasRows tells whether the query returned any row, whatever Read returned, so an
            ' unknown code stops the edit before anything is written.
            myModule.mySqldr.Read()
            If myModule.mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myModule.mySqldr.Close()
                myModule.myConn.Close()
                ' Exit Sub inside the Try still runs the Finally block, so the caption is reset
                ' and the connection closed on this path too.
                Exit Sub
            End If
            ' The reader must be closed before the same connection runs another command.
            myModule.mySqldr.Close()
            Dim myPicture As Byte()
            ' myPicture is loaded only when a new picture file was chosen; the picture update
            ' below reads it only in that case.
            If Trim(mPathfile).Length > 0 Then myPicture = System.IO.File.ReadAllBytes(mPathfile)
            myModule.myCmd.Parameters.Clear()
            mStr = "Update Arcode Set "
            mStr = mStr & "Artitle=" & AddParam(TxtArtitle.Text) & ","
            mStr = mStr & "Arname=" & AddParam(TxtArname.Text) & ","
            mStr = mStr & "Arnickname=" & AddParam(TxtArnickname.Text) & ","
            mStr = mStr & "Araddr1=" & AddParam(TxtAraddr1.Text) & ","
            mStr = mStr & "Araddr2=" & AddParam(TxtAraddr2.Text) & ","
            mStr = mStr & "Artel=" & AddParam(TxtArtel.Text) & ","
            mStr = mStr & "Arfax=" & AddParam(TxtArfax.Text) & ","
            mStr = mStr & "Aremail=" & AddParam(TxtAremail.Text) & ","
            mStr = mStr & "Arwebsite=" & AddParam(TxtArwebsite.Text) & ","
            ' Concatenating with "" turns a Nothing result into an empty string before it is
            ' bound.
            mStr = mStr & "Argroupcode=" & AddParam("" & GetArgroupcode()) & ","
            mStr = mStr & "Nationcode=" & AddParam(ComboNationcode.Text) & ","
            mStr = mStr & "Occcode=" & AddParam(ComboOcccode.Text) & ","
            mStr = mStr & "Arbirthday=" & AddParam(TxtDocbirthday.Text) & ","
            mStr = mStr & "Aridcard=" & AddParam(TxtAridcard.Text) & ","
            mStr = mStr & "Arvisa=" & AddParam(TxtArvisa.Text) & ","
            mStr = mStr & "Arpassport=" & AddParam(TxtArpassport.Text) & ","
            ' Only the first character of the combo text is stored; for example, a text of "3 abc"
            ' is saved as "3".
            mStr = mStr & "Arlevel=" & AddParam(Mid(ComboArlevel.Text, 1, 1)) & ","
            mStr = mStr & "Comments=" & AddParam(TxtComments.Text) & ","
            mStr = mStr & "Usercode=" & AddParam("" & myModule.myUserCode) & ","
            mStr = mStr & "Username=" & AddParam("" & myModule.myUserName) & ","
            mStr = mStr & "Arbranchcode=" & AddParam(TxtArbranchcode.Text) & " "
            mStr = mStr & "Where Arcode=" & AddParam(TxtArcode.Text) & " "
            With myModule.myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mStr
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
                ' The picture update adds its own named parameters, so the numbered ones left from
                ' the main update are cleared here.
                .Parameters.Clear()
            End With
            ' Each provider has its own placeholder syntax and binary type. In every branch the
            ' picture value comes from a newly read file if one was chosen. Otherwise it is DBNull
            ' when the picture box is empty, or the bytes already held in mBitConvert.
            Select Case myModule.myDatabasetype
                Case 0
                    mStr = "Update Arcode Set "
                    mStr = mStr & "Arpicture=Arpictures "
                    mStr = mStr & "Where Arcode=Arcodes "
                    Dim myCmd = myModule.myCmd
                    With myCmd
                        .CommandType = Data.CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Arpictures", myModule.myDbType.Binary, myPicture.Length).Value = myPicture
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Arpictures", myModule.myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Arpictures", myModule.myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        ' The code parameter is added after the picture, in the same order as the
                        ' two placeholders in the statement.
                        .Parameters.Add("Arcodes", myModule.myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                Case 1
                    mStr = "Update Arcode Set "
                    mStr = mStr & "Arpicture=@Arpictures "
                    mStr = mStr & "Where Arcode=@Arcodes "
                    Dim myCmd = myModule.myCmd
                    With myCmd
                        .CommandType = Data.CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        If mPathfile.Length > 0 Then
                            ' SqlClient uses the Image type for binary data here, with the byte
                            ' count as the size.
                            .Parameters.Add("@Arpictures", myModule.myDbType.Image, myPicture.Length).Value = myPicture
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myModule.myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myModule.myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        .Parameters.Add("@Arcodes", myModule.myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                Case 2
                    mStr = "Update Arcode Set "
                    mStr = mStr & "Arpicture=@Arpictures "
                    mStr = mStr & "Where Arcode=@Arcodes "
                    Dim myCmd = myModule.myCmd
                    With myCmd
                        .CommandType = Data.CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        If mPathfile.Length > 0 Then
                            ' MySql uses LongBlob for the picture bytes.
                            .Parameters.Add("@Arpictures", myModule.myDbType.LongBlob, myPicture.Length).Value = myPicture
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myModule.myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myModule.myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        .Parameters.Add("@Arcodes", myModule.myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
            End Select

            myModule.myCmd.Parameters.Clear()
            ' Child rows are not compared one by one: all contacts for this code are deleted, then
            ' rebuilt from the grid. The grid is therefore the only source for the saved list.
            mStr = "Delete From Arcontract "
            mStr = mStr & "Where Arcode=" & AddParam(TxtArcode.Text) & " "
            With myModule.myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mStr
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With
            Dim i As Integer
            ' The loop walks the grid by moving the focused row, so each GetFocusedRowCellValue
            ' call reads the current row. MoveNext at the end of the loop body advances it.
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                ' Rows with a blank contact name are skipped. Items is still taken from the row
                ' position i + 1, so a skipped row leaves a gap; for example, with the second of
                ' three rows blank, Items 1 and 3 are saved.
                If Trim("" & GridView.GetFocusedRowCellValue("Contractname")).Length > 0 Then
                    myModule.myCmd.Parameters.Clear()
                    mStr = "Insert Into Arcontract(Arcode,Items,Contractidcard,Contracttitle,Contractname,Contractrelation,Contractaddr1,Contractaddr2,"
                    mStr = mStr & " Contracttel,Contractemail,Contractcomment) "
                    mStr = mStr & " Values (" & AddParam(TxtArcode.Text) & ","
                    mStr = mStr & "" & AddParam(i + 1) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractidcard")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contracttitle")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractname")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractrelation")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractaddr1")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractaddr2")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contracttel")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractemail")) & ","
                    mStr = mStr & AddParam("" & GridView.GetFocusedRowCellValue("Contractcomment")) & ")"
                    With myModule.myCmd
                        .CommandType = Data.CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next

            ' The focus goes back to the first row after the loop, so the grid shows the same row
            ' it showed before the save.
            GridView.MoveFirst()

            myModule.myCmd.Parameters.Clear()
            ' Vehicles are replaced in the same way: all are deleted, then re-inserted from the
            ' grid.
            mStr = "Delete From Arcar "
            mStr = mStr & "Where Arcode=" & AddParam(TxtArcode.Text) & " "
            With myModule.myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mStr
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With

            GridViewCar.MoveFirst()
            For i = 0 To GridViewCar.RowCount - 1
                ' A vehicle row is saved only when its registration number is not blank, and its
                ' Items value keeps the grid position just as contacts do.
                If Trim("" & GridViewCar.GetFocusedRowCellValue("Carregno")).Length > 0 Then
                    myModule.myCmd.Parameters.Clear()
                    mStr = "Insert Into Arcar(Arcode,Items,Cartype,Carregno,Carbrand,Carclass,"
                    mStr = mStr & " Carcolor,Caroccupant,Cardocref,Cardocpath) "
                    mStr = mStr & " Values (" & AddParam(TxtArcode.Text) & ","
                    mStr = mStr & "" & AddParam(i + 1) & ","
                    ' As with the level, only the first character of the vehicle type text is
                    ' stored.
                    mStr = mStr & AddParam("" & Mid("" & GridViewCar.GetFocusedRowCellValue("Cartype"), 1, 1)) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Carregno")) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Carbrand")) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Carclass")) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Carcolor")) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Caroccupant")) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Cardocref")) & ","
                    mStr = mStr & AddParam("" & GridViewCar.GetFocusedRowCellValue("Cardocpath")) & ")"
                    With myModule.myCmd
                        .CommandType = Data.CommandType.Text
                        .CommandText = mStr
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewCar.MoveNext()
            Next
            GridViewCar.MoveFirst()

            ' Commit is reached only if every statement above succeeded; any exception skips it
            ' and goes to the rollback.
            myModule.myTr.Commit()
            myModule.myConn.Close()
            ' The form is cleared after a save only when the module setting myClearText is "Y".
            If myModule.myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failure during rollback is ignored, for example when the error happened before the
            ' transaction began. The user has already seen the original error message.
            Try
                myModule.myTr.Rollback()
            Catch

            End Try
        Finally
            ' Whether the save succeeded or failed, the caption goes back to Add mode.
            Text = myModule.SetMode(mFormtext, "Add")
            ' The connection may already be closed here; calling Close again on a closed ADO.NET
            ' connection does nothing.
            myModule.myConn.Close()
        End Try
    End Sub

    Private Function AddParam(ByVal value As Object) As String
        Dim p As IDbDataParameter = myModule.myCmd.CreateParameter()
        p.ParameterName = "@p" & myModule.myCmd.Parameters.Count
        p.Value = value
        myModule.myCmd.Parameters.Add(p)
        If myModule.myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function
End Class
