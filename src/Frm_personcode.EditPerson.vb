Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the edited person record in two updates inside one transaction. The first update
    ''' writes the text fields, and the second writes the picture. Each update is built for the
    ''' database engine chosen by myDatabasetype, and the method reuses the form-level connection,
    ''' command, reader and transaction fields.
    ''' </summary>
    Private Sub EditData()
        Dim mySQL As String
        Dim Mybuffer() As Byte
        ' Builds a parameter placeholder for the engine in use: OleDb (type 0) gets a positional
        ' "?", and other engines get a named one. For example, mParam("Depart") gives "@pDepart"
        ' for SQL Server or MySQL and "?" for OleDb.
        Dim mParam As Func(Of String, String) = Function(mName As String) If(myDatabasetype = 0, "?", "@p" & mName)
        ' When editing is disabled with "N", the method returns silently without any message.
        If mCanedit = "N" Then Exit Sub

        ' The person code is the key for both updates, so a blank or whitespace-only code stops
        ' the edit before any connection is opened.
        If Trim(TxtPersoncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Nothing is written unless the user confirms. Answering No exits before the Try block, so
        ' the form caption is left unchanged.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Creates fresh provider objects for the engine: 0 is OleDb, 1 is SQL Server and 2 is
        ' MySQL. Any other value leaves the shared fields as a previous call set them.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                ' myDbType is only used later to reach the engine's type enum members (Binary,
                ' Image, LongBlob, VarChar).
                myDbType = New OleDb.OleDbType

            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType

            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType

        End Select

        mySQL = ""

        Try
            With myConn
                ' The connection field is shared with the rest of the form, so it is closed first
                ' if it is still open before the connection string is reset.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Both updates below run in this transaction, so the text fields and the picture are
            ' committed together or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mySQL = "Select * From  Personcode Where Personcode=" & mParam("Personcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                ' OleDb binds parameters by position, so this name only matters for the named
                ' engines. There it must match the "@pPersoncode" that mParam produced.
                .Parameters.AddWithValue("@pPersoncode", TxtPersoncode.Text)
                mySqldr = .ExecuteReader
            End With

            ' HasRows reports whether the query returned any row at all, so a code that does not
            ' exist is detected here and the method ends before anything is updated.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The new picture file is read before any update runs. If the read fails, control
            ' jumps to the Catch block and the transaction is rolled back with nothing changed.
            If Trim(mPathfile).Length > 0 Then Mybuffer = System.IO.File.ReadAllBytes(mPathfile)

            mySQL = "Update Personcode Set "
            mySQL += "Persontitle=" & mParam("Persontitle") & ","
            mySQL += "Personname=" & mParam("Personname") & ","
            mySQL += "Personnickname=" & mParam("Personnickname") & ","
            mySQL += "Personidcard=" & mParam("Personidcard") & ","
            mySQL += "Depart=" & mParam("Depart") & ","
            mySQL += "Positions=" & mParam("Positions") & ","
            mySQL += "Personaddr1=" & mParam("Personaddr1") & ","
            mySQL += "Personaddr2=" & mParam("Personaddr2") & ","
            mySQL += "Persontel=" & mParam("Persontel") & ","
            mySQL += "Personfax=" & mParam("Personfax") & ","
            mySQL += "Personmail=" & mParam("Personmail") & ","
            mySQL += "Personwebsite=" & mParam("Personwebsite") & ","
            mySQL += "Prguser=" & mParam("Prguser") & ","
            mySQL += "Passwords=" & mParam("Passwords") & ","
            mySQL += "Comments=" & mParam("Comments") & " "
            ' The placeholders appear in the same order as the AddWithValue calls below. That
            ' order is what OleDb relies on, because it ignores the parameter names.
            mySQL += "Where Personcode=" & mParam("Personcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                ' Removes the Personcode parameter left over from the existing-row check.
                ' Otherwise it would be a duplicate name, or an extra positional value under
                ' OleDb.
                .Parameters.Clear()
                .Parameters.AddWithValue("@pPersontitle", TxtPersontitle.Text)
                .Parameters.AddWithValue("@pPersonname", TxtPersonname.Text)
                .Parameters.AddWithValue("@pPersonnickname", TxtPersonnickname.Text)
                .Parameters.AddWithValue("@pPersonidcard", TxtPersonidcard.Text)
                .Parameters.AddWithValue("@pDepart", TxtDepart.Text)
                .Parameters.AddWithValue("@pPositions", TxtPositions.Text)
                .Parameters.AddWithValue("@pPersonaddr1", TxtPersonaddr1.Text)
                .Parameters.AddWithValue("@pPersonaddr2", TxtPersonaddr2.Text)
                .Parameters.AddWithValue("@pPersontel", TxtPersontel.Text)
                .Parameters.AddWithValue("@pPersonfax", TxtPersonfax.Text)
                .Parameters.AddWithValue("@pPersonmail", TxtPersonmail.Text)
                .Parameters.AddWithValue("@pPersonwebsite", TxtPersonwebsite.Text)
                ' Only the first character of the combo text is stored, so a choice shown as "Yes"
                ' is saved as "Y".
                .Parameters.AddWithValue("@pPrguser", Mid(ComboPrguser.Text, 1, 1))
                .Parameters.AddWithValue("@pPasswords", TxtPassword.Text)
                .Parameters.AddWithValue("@pComments", TxtComments.Text)
                .Parameters.AddWithValue("@pPersoncode", TxtPersoncode.Text)
                .ExecuteNonQuery()
                ' Clearing here ensures the picture update below starts with an empty parameter
                ' list.
                .Parameters.Clear()
            End With

            Select Case myDatabasetype
                Case 0
                    mySQL = "Update Personcode Set "
                    ' These bare names are bound by the order the parameters are added,
                    ' Personpictures first and Personcodes second, which matches their order in
                    ' this text.
                    mySQL += "Personpicture=Personpictures "
                    mySQL += "Where Personcode=Personcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn

                        ' Chooses the picture value in this order. A newly chosen file supplies
                        ' its bytes. An empty picture box stores DBNull, which clears the column.
                        ' Otherwise the bytes already held in mBitConvert are written back.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Personpictures", myDbType.Binary, Mybuffer.Length).Value = Mybuffer
                        Else
                            If Personpicture.Image Is Nothing Then
                                .Parameters.Add("Personpictures", myDbType.Binary).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("Personpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        ' The key is sent as a VarChar of size 30, the same text used in the WHERE
                        ' clause of the first update.
                        .Parameters.Add("Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        ' The command is disposed after the picture update; the next call creates
                        ' a new one.
                        .Dispose()
                    End With

                Case 1
                    mySQL = "Update Personcode Set "
                    mySQL += "Personpicture=@Personpictures "
                    mySQL += "Where Personcode=@Personcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn

                        If mPathfile.Length > 0 Then
                            ' SQL Server takes the picture as SqlDbType.Image, with the byte count
                            ' given as the size.
                            .Parameters.Add("@Personpictures", myDbType.Image, Mybuffer.Length).Value = Mybuffer
                        Else
                            If Personpicture.Image Is Nothing Then
                                .Parameters.Add("@Personpictures", myDbType.Image).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("@Personpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                ' MySQL follows the same picture rules, but stores the bytes as LongBlob.
                Case 2
                    mySQL = "Update Personcode Set "
                    mySQL += "Personpicture=@Personpictures "
                    mySQL += "Where Personcode=@Personcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Personpictures", myDbType.LongBlob, Mybuffer.Length).Value = Mybuffer
                        Else
                            If Personpicture.Image Is Nothing Then
                                .Parameters.Add("@Personpictures", myDbType.LongBlob).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("@Personpictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With

            End Select

            ' The commit happens only after both the text update and the picture update have
            ' succeeded.
            myTr.Commit()
            myConn.Close()
            ' The inputs are cleared only after a successful commit and only when myClearText is
            ' "Y".
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' Any failure in the connection, either query, or the file read is reported here, with
            ' the exception text appended to mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' The rollback is wrapped in its own empty Try, so a failing rollback cannot
                ' replace the error the user has just seen.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every path inside Try, including the not-found exit, and resets the caption
            ' through SetMode with "Add".
            Me.Text = SetMode(mFormtext, "Add")
            ' The connection is closed again here to cover the error paths; closing a connection
            ' that is already closed has no effect in ADO.NET.
            myConn.Close()
        End Try
    End Sub
End Class
