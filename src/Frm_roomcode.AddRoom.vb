' Adds one room record from the form's inputs to the Roomcode table, using OleDb, SQL Server or
' MySQL depending on myDatabasetype. After the permission flag, a non-blank room code and a Yes
' confirmation are checked, a single ReadCommitted transaction looks for an existing row with the
' same code, inserts the text and price columns, then stores the picture in a second Update. The
' picture comes from the file at mPathfile when one is set, otherwise from mBitConvert when the
' picture box shows an image, otherwise it is stored as DBNull. A failure at any step rolls back
' both the insert and the picture update.
Imports System.IO
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

    Private Sub AddData()
        ' When mCanadd is "N" the method returns without showing any message.
        If mCanadd = "N" Then Return
        ' The code is trimmed before the check, so a code made only of spaces counts as blank and
        ' gets the warning.
        If Trim(TxtRoomcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Chooses the connection and command classes for the provider: 0 is OleDb, 1 is SqlClient
        ' and 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                Dim mTypes As OleDb.OleDbType
                myDbType = mTypes
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                Dim mTypes As SqlDbType
                myDbType = mTypes
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                Dim mTypes As MySqlDbType
                myDbType = mTypes
        End Select
        Dim strsql As String = ""
        Dim mBytFile() As Byte
        Dim mPrm As String = "@"
        ' SqlClient and MySQL need "@" parameter names. OleDb binds by position and ignores names,
        ' so its placeholders carry no prefix, and the order of AddWithValue calls must match the
        ' order of the placeholders.
        If myDatabasetype = 0 Then mPrm = ""
        Try
            With myConn
                ' ADO.NET allows ConnectionString to be set only while closed, so a connection
                ' left open is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The duplicate check, insert and picture update all share this transaction, so either
            ' all of them are committed or none are.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            strsql = "Select * From  Roomcode Where Roomcode=" & mPrm & "pRoomcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(mPrm & "pRoomcode", TxtRoomcode.Text)
                mySqldr = .ExecuteReader()
            End With
            ' HasRows is true as soon as any row has this code, so a duplicate code ends the add
            ' after closing the reader and connection.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            ' The image file is read only when a non-blank path was chosen.
            If Trim(mPathfile).Length > 0 Then
                mBytFile = File.ReadAllBytes(mPathfile)
            End If

            strsql = "Insert Into Roomcode (Roomcode, Refdoc , Roomname, Roomtypecode, Buildcode, Floorcode, Price,"
            strsql = strsql & " Roomstatus,Comments ) "
            strsql = strsql & " Values (" & mPrm & "pRoomcode,"
            strsql = strsql & mPrm & "pRefdoc,"
            strsql = strsql & mPrm & "pRoomname,"
            strsql = strsql & mPrm & "pRoomtypecode,"
            strsql = strsql & mPrm & "pBuildcode,"
            strsql = strsql & mPrm & "pFloorcode,"
            strsql = strsql & mPrm & "pPrice,"
            strsql = strsql & mPrm & "pRoomstatus,"
            strsql = strsql & mPrm & "pComments)"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(mPrm & "pRoomcode", TxtRoomcode.Text)
                .Parameters.AddWithValue(mPrm & "pRefdoc", TxtRefdoc.Text)
                .Parameters.AddWithValue(mPrm & "pRoomname", TxtRoomname.Text)
                .Parameters.AddWithValue(mPrm & "pRoomtypecode", GetRoomtypecode())
                .Parameters.AddWithValue(mPrm & "pBuildcode", GetBuildcode())
                .Parameters.AddWithValue(mPrm & "pFloorcode", GetFloorcode())
                ' TxtPrice.Value passes the price as a number, not as text.
                .Parameters.AddWithValue(mPrm & "pPrice", TxtPrice.Value)
                ' Only the first three characters of the status text are stored; for example,
                ' "ABCDE" is saved as "ABC".
                .Parameters.AddWithValue(mPrm & "pRoomstatus", Mid(ComboRoomstatus.Text, 1, 3))
                .Parameters.AddWithValue(mPrm & "pComments", TxtComments.Text)
                .ExecuteNonQuery()
                ' Clearing here means the picture update below starts with an empty parameter
                ' collection.
                .Parameters.Clear()
            End With
            Select Case myDatabasetype
                Case 0
                    ' For OleDb, Roompictures and Roomcodes are treated as positional parameters.
                    ' The picture parameter must therefore be added before the room code to match
                    ' their order in the SQL.
                    strsql = "Update Roomcode Set "
                    strsql = strsql & "Roompicture=Roompictures "
                    strsql = strsql & "Where Roomcode=Roomcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn

                        ' A newly chosen file wins. With no file, the bytes already held for the
                        ' picture box are kept, and an empty picture box stores NULL.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Roompictures", myDbType.Binary, mBytFile.Length).Value = mBytFile
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Roompictures", myDbType.Binary).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("Roompictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If

                        ' The room code is bound with a size of 30 characters.
                        .Parameters.Add("Roomcodes", myDbType.VarChar, 30).Value = TxtRoomcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                Case 1
                    ' Works the same way as the OleDb branch, but uses named "@" parameters and
                    ' SQL Server's Image type for the picture.
                    strsql = "Update Roomcode Set "
                    strsql = strsql & "Roompicture=@Roompictures "
                    strsql = strsql & "Where Roomcode=@Roomcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Roompictures", myDbType.Image, mBytFile.Length).Value = mBytFile
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Roompictures", myDbType.Image).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("@Roompictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If

                        .Parameters.Add("@Roomcodes", myDbType.VarChar, 30).Value = TxtRoomcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                Case 2
                    ' Works the same way as the SQL Server branch, but uses MySQL's LongBlob type
                    ' for the picture column.
                    strsql = "Update Roomcode Set "
                    strsql = strsql & "Roompicture=@Roompictures "
                    strsql = strsql & "Where Roomcode=@Roomcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Roompictures", myDbType.LongBlob, mBytFile.Length).Value = mBytFile
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Roompictures", myDbType.LongBlob).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("@Roompictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If

                        End If

                        .Parameters.Add("@Roomcodes", myDbType.VarChar, 30).Value = TxtRoomcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
            End Select

            ' Commit happens only after both the insert and the picture update have succeeded.
            myTr.Commit()
            myConn.Close()
            ' When myClearText is "Y", the inputs are reset for the next entry.
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Any exception thrown by Rollback itself is swallowed, so the error already shown
                ' to the user stays the only message.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The Finally block closes the connection on every path, including after the success
            ' path has already closed it.
            myConn.Close()
        End Try


    End Sub


End Class
