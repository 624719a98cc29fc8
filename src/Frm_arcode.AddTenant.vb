' Adds a new customer record from the form. It first runs a permission check, an empty-code check
' and a confirmation prompt. It then opens a connection for whichever provider myDatabasetype
' selects and runs every write inside one ReadCommitted transaction. Optionally it takes the next
' code from the Docno counter, rejects a code already present in Arcode, inserts the Arcode row,
' and then stores the picture with a provider-specific binary parameter. Rows of the contract grid
' and the car grid go into Arcontract and Arcar under the same code, and the form fields myConn,
' myCmd, myTr and mySqldr carry state between these steps.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.Utils


Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nothing is written to the database until the permission, code and confirmation checks below
    ''' have all passed.
    ''' </summary>
    Private Sub AddData()
        Dim vRdoR As OleDb.OleDbDataReader
        Dim vRdoR1 As SqlClient.SqlDataReader
        Dim vRdoR2 As MySqlDataReader
        Dim vTrR As OleDbTransaction
        Dim vTrR1 As SqlTransaction
        Dim vTrR2 As MySqlTransaction
        Dim vCtr As Integer
        Dim vCtr1, vCtr2 As Integer
        Dim ex As Exception
        Dim i, j As Integer
        Dim vTxt As String

        ' A value of N in mCanadd stops the add without any message; any other value lets it
        ' continue.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' The code is required even when numbering will later replace it, because this check runs
        ' before Docno is read; text made only of spaces counts as empty.
        If Trim$(TxtArcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the database untouched, since no connection has been opened yet.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' Fresh provider objects are created on each call: 0 selects OleDb, 1 the SQL Server
        ' client and 2 MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                ' myDbType is used below only to reach the provider's type enum members (Binary,
                ' Image, LongBlob, VarChar) when the picture parameters are built.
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


        vTxt = ""


        Try

            With myConn
                ' A connection left open by earlier code is closed first, so that the connection
                ' string can be assigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command after this point is bound to this transaction, so the counter update,
            ' the inserts and the picture update commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)



            ' The code is generated from Docno only when both flags are Y; otherwise the code
            ' typed by the user is used as it stands.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    vTxt = "Select * From Docno"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vTxt
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    ' Only the first row returned from Docno is read.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Example: Arcoderef 'AR' with Arcoderun 41 gives 'AR' followed by
                        ' RunDigit(42), and 42 is written back below. The code typed in the box is
                        ' overwritten.
                        TxtArcode.Text = Trim$(mySqldr.Item("Arcoderef")) & RunDigit(mySqldr.Item("Arcoderun") + 1)
                        vCtr = mySqldr.Item("Arcoderun")
                        vCtr = vCtr + 1
                        mySqldr.Close()

                        ' The update has no Where clause, so it sets Arcoderun on every Docno row.
                        ' Because it runs inside the transaction, a later failure rolls the
                        ' counter back and the number is not used up.
                        vTxt = "Update Docno Set Arcoderun=" & vCtr & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = vTxt
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If

            ' When numbering is on, this duplicate check tests the newly generated code.
            vTxt = "Select * From  Arcode Where Arcode=@Arcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vTxt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' On a duplicate the method exits without committing, and the Finally block still
            ' runs.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' mArpic holds the raw bytes of the chosen picture file and is filled only when
            ' mPathfile contains non-blank text.
            Dim mArpic() As Byte
            If Trim(mPathfile).Length > 0 Then mArpic = File.ReadAllBytes(mPathfile)


            ' Arpicture is left out of this insert. The picture is written by a separate update
            ' below, where its binary parameter gets a type that depends on the provider.
            vTxt = "Insert Into Arcode (Arcode, Artitle, Arname, Arnickname, Araddr1, Araddr2, Artel, "

            vTxt = vTxt & " Arfax, Aremail, Arwebsite, Argroupcode, Nationcode, Occcode, Arbirthday, Aridcard, Arvisa,"

            vTxt = vTxt & " Arpassport, Arlevel, Comments, Usercode, Username, Arbranchcode) "

            vTxt = vTxt & " Values (@Arcode, @Artitle, @Arname, @Arnickname, @Araddr1, @Araddr2, @Artel,"
            vTxt = vTxt & " @Arfax, @Aremail, @Arwebsite, @Argroupcode, @Nationcode, @Occcode, @Arbirthday, @Aridcard, @Arvisa,"
            vTxt = vTxt & " @Arpassport, @Arlevel, @Comments, @Usercode, @Username, @Arbranchcode)"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = vTxt
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                .Parameters.AddWithValue("@Artitle", TxtArtitle.Text)
                .Parameters.AddWithValue("@Arname", TxtArname.Text)
                .Parameters.AddWithValue("@Arnickname", TxtArnickname.Text)
                .Parameters.AddWithValue("@Araddr1", TxtAraddr1.Text)
                .Parameters.AddWithValue("@Araddr2", TxtAraddr2.Text)
                .Parameters.AddWithValue("@Artel", TxtArtel.Text)
                .Parameters.AddWithValue("@Arfax", TxtArfax.Text)
                .Parameters.AddWithValue("@Aremail", TxtAremail.Text)
                .Parameters.AddWithValue("@Arwebsite", TxtArwebsite.Text)
                ' Concatenating with an empty string turns a Nothing result into an empty string
                ' instead of passing Nothing as the value.
                .Parameters.AddWithValue("@Argroupcode", "" & GetArgroupcode())
                .Parameters.AddWithValue("@Nationcode", ComboNationcode.Text)
                .Parameters.AddWithValue("@Occcode", ComboOcccode.Text)
                ' The birthday is passed as the editor's text rather than as a date value.
                .Parameters.AddWithValue("@Arbirthday", TxtDocbirthday.Text)
                .Parameters.AddWithValue("@Aridcard", TxtAridcard.Text)
                .Parameters.AddWithValue("@Arvisa", TxtArvisa.Text)
                .Parameters.AddWithValue("@Arpassport", TxtArpassport.Text)
                ' Only the first character of the level selection is stored.
                .Parameters.AddWithValue("@Arlevel", Mid$(ComboArlevel.Text, 1, 1))
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                .Parameters.AddWithValue("@Username", "" & myUserName)
                .Parameters.AddWithValue("@Arbranchcode", TxtArbranchcode.Text)
                .ExecuteNonQuery()
            End With


            ' Save the picture
            Select Case myDatabasetype
                ' OleDb binds parameters by position, not by name, so the placeholders Arpictures
                ' and Arcodes must be added in the same order they appear in the statement.
                Case 0


                    vTxt = "Update Arcode Set "
                    vTxt = vTxt & "Arpicture=Arpictures "
                    vTxt = vTxt & "Where Arcode=Arcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vTxt
                        .Connection = myConn
                        .Parameters.Clear()

                        ' The picture source is chosen in this order: a selected file comes first;
                        ' if there is none and no image is shown, Null is stored; otherwise the
                        ' bytes already held in mBitConvert are stored.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Arpictures", myDbType.Binary, mArpic.Length).Value = mArpic
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Arpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Arpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert

                            End If

                        End If

                        ' Arcodes is added second so that it matches its position after Arpictures
                        ' in the statement.
                        .Parameters.Add("Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With


                ' The SQL Server client binds parameters by name and uses the Image type for the
                ' picture bytes.
                Case 1


                    vTxt = "Update Arcode Set "
                    vTxt = vTxt & "Arpicture=@Arpictures "
                    vTxt = vTxt & "Where Arcode=@Arcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vTxt
                        .Connection = myConn
                        .Parameters.Clear()

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.Image, mArpic.Length).Value = mArpic
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert

                            End If

                        End If

                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With


                ' The MySQL branch uses LongBlob for the picture bytes, with otherwise the same
                ' logic.
                Case 2


                    vTxt = "Update Arcode Set "
                    vTxt = vTxt & "Arpicture=@Arpictures "
                    vTxt = vTxt & "Where Arcode=@Arcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vTxt
                        .Connection = myConn
                        .Parameters.Clear()

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Arpictures", myDbType.LongBlob, mArpic.Length).Value = mArpic
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Arpictures", myDbType.LongBlob).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Arpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert

                            End If
                        End If

                        .Parameters.Add("@Arcodes", myDbType.VarChar, 30).Value = TxtArcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With


            End Select


            '-----------------------------------------------------------------------------
            ' Add Data in Arcontract
            '-----------------------------------------------------------------------------
            GridView.MoveFirst()
            ' Rows are visited by moving the grid's focus, because values are read with
            ' GetFocusedRowCellValue. Moving back to the first row afterwards leaves the grid at
            ' the top.
            For i = 0 To GridView.RowCount - 1
                ' Rows with a blank contact name are skipped, but Items still follows the grid
                ' position. For example, if rows 1 and 3 are filled and row 2 is blank, the saved
                ' Items are 1 and 3.
                If Trim$("" & GridView.GetFocusedRowCellValue("Contractname")).Length > 0 Then
                    vTxt = "Insert Into Arcontract(Arcode,Items,Contractidcard,Contracttitle,Contractname,Contractrelation,"
                    vTxt = vTxt & " Contractaddr1, Contractaddr2,Contracttel,Contractemail,Contractcomment) "

                    vTxt = vTxt & " Values (@Arcode, @Items, @Contractidcard, @Contracttitle, @Contractname, @Contractrelation,"
                    vTxt = vTxt & " @Contractaddr1, @Contractaddr2, @Contracttel, @Contractemail, @Contractcomment)"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vTxt
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                        .Parameters.AddWithValue("@Items", i + 1)
                        .Parameters.AddWithValue("@Contractidcard", "" & GridView.GetFocusedRowCellValue("Contractidcard"))
                        .Parameters.AddWithValue("@Contracttitle", "" & GridView.GetFocusedRowCellValue("Contracttitle"))
                        .Parameters.AddWithValue("@Contractname", "" & GridView.GetFocusedRowCellValue("Contractname"))
                        .Parameters.AddWithValue("@Contractrelation", "" & GridView.GetFocusedRowCellValue("Contractrelation"))
                        .Parameters.AddWithValue("@Contractaddr1", "" & GridView.GetFocusedRowCellValue("Contractaddr1"))
                        .Parameters.AddWithValue("@Contractaddr2", "" & GridView.GetFocusedRowCellValue("Contractaddr2"))
                        .Parameters.AddWithValue("@Contracttel", "" & GridView.GetFocusedRowCellValue("Contracttel"))
                        .Parameters.AddWithValue("@Contractemail", "" & GridView.GetFocusedRowCellValue("Contractemail"))
                        .Parameters.AddWithValue("@Contractcomment", "" & GridView.GetFocusedRowCellValue("Contractcomment"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            '
            ' Add Data in Arcar
            '
            GridViewCar.MoveFirst()
            ' Car rows are saved the same way, kept only when the registration number is not
            ' blank, and numbered by grid position.
            For j = 0 To GridViewCar.RowCount - 1
                If Trim$("" & GridViewCar.GetFocusedRowCellValue("Carregno")).Length > 0 Then
                    vTxt = "Insert Into Arcar(Arcode,Items,Cartype,Carregno,Carbrand,Carclass,"
                    vTxt = vTxt & " Carcolor,Caroccupant,Cardocref,Cardocpath) "

                    vTxt = vTxt & " Values (@Arcode, @Items, @Cartype, @Carregno, @Carbrand, @Carclass,"
                    vTxt = vTxt & " @Carcolor, @Caroccupant, @Cardocref, @Cardocpath)"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = vTxt
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                        .Parameters.AddWithValue("@Items", j + 1)
                        ' Only the first character of the car type text is stored.
                        .Parameters.AddWithValue("@Cartype", "" & Mid$("" & GridViewCar.GetFocusedRowCellValue("Cartype"), 1, 1))
                        .Parameters.AddWithValue("@Carregno", "" & GridViewCar.GetFocusedRowCellValue("Carregno"))
                        .Parameters.AddWithValue("@Carbrand", "" & GridViewCar.GetFocusedRowCellValue("Carbrand"))
                        .Parameters.AddWithValue("@Carclass", "" & GridViewCar.GetFocusedRowCellValue("Carclass"))
                        .Parameters.AddWithValue("@Carcolor", "" & GridViewCar.GetFocusedRowCellValue("Carcolor"))
                        .Parameters.AddWithValue("@Caroccupant", "" & GridViewCar.GetFocusedRowCellValue("Caroccupant"))
                        .Parameters.AddWithValue("@Cardocref", "" & GridViewCar.GetFocusedRowCellValue("Cardocref"))
                        .Parameters.AddWithValue("@Cardocpath", "" & GridViewCar.GetFocusedRowCellValue("Cardocpath"))
                        .ExecuteNonQuery()
                    End With
                End If
                GridViewCar.MoveNext()
            Next
            GridViewCar.MoveFirst()


            ' The commit runs only after the master row, the picture and all grid rows have been
            ' written without error.
            myTr.Commit()
            myConn.Close()
            ' The form is cleared only after a successful commit, and only when myClearText is Y.
            If myClearText = "Y" Then
                ClearText()
            End If


        Catch ex

            ' The message shows the original exception text before any rollback is attempted.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback sits in its own Try with an empty Catch, so a failed rollback does not
            ' raise a second exception out of the handler.
            Try

                myTr.Rollback()
            Catch

            End Try

        Finally

            ' Finally closes the connection on every path, including the early exit on a duplicate
            ' code. Closing a connection that is already closed has no effect.
            myConn.Close()

        End Try


    End Sub

End Class
