Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

    Private Sub EditData()
        ' Editing is blocked only when mCanedit is exactly "N"; any other value lets the edit go
        ' ahead.
        If mCanedit = "N" Then Exit Sub
        ' A blank or whitespace-only room code cannot identify a row, so the user is warned before
        ' any connection is opened.
        If Trim(TxtRoomcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Dim mysql As String
        Dim myImage As Byte()
        Dim mPrefix As String

        ' myDatabasetype selects the provider: 0 for OLE DB, 1 for the SQL Server client and 2 for
        ' MySQL. The shared fields myConn, myCmd and myDbType are rebuilt on each call so that
        ' every later step uses the same provider.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                myDbType = New OleDbType

            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                myDbType = New SqlDbType

            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
                myDbType = New MySqlDbType
        End Select

        ' OLE DB binds parameters by position and uses no "@" prefix, while the SQL Server and
        ' MySQL providers bind by "@name". On type 1, for example, the placeholder becomes
        ' "@pRoomcode".
        mPrefix = If(myDatabasetype = 0, "", "@")

        mysql = ""
        Try

            ' Any connection left open is closed first, because a connection string cannot be
            ' changed while the connection is open.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' The existence check and both updates run in this ReadCommitted transaction, so a
            ' failure in the picture update also rolls back the field update.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mysql = "Select * From  Roomcode Where Roomcode=" & mPrefix & "pRoomcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(mPrefix & "pRoomcode", TxtRoomcode.Text)
                mySqldr = .ExecuteReader
                ' The parameters are cleared right after the reader opens, so the field update
                ' below starts from an empty parameter list.
                .Parameters.Clear()
            End With
            mySqldr.Read()
            ' If no row matches the code, the user is told it was not found and the method leaves
            ' without updating. The Finally block still resets the form title.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the same connection can run another command.
            mySqldr.Close()

            ' A nonblank mPathfile means the user chose a new picture file, and its bytes are read
            ' here for the picture update.
            If Trim(mPathfile).Length > 0 Then myImage = System.IO.File.ReadAllBytes(mPathfile)

            ' For OLE DB, placeholders bind by position. The AddWithValue calls below therefore
            ' follow the same order as the placeholders, with pRoomcode last for the Where clause.
            mysql = "Update Roomcode Set "
            mysql = mysql & "Refdoc=" & mPrefix & "pRefdoc,"
            mysql = mysql & "Roomname=" & mPrefix & "pRoomname,"
            mysql = mysql & "Roomtypecode=" & mPrefix & "pRoomtypecode,"
            mysql = mysql & "Buildcode=" & mPrefix & "pBuildcode,"
            mysql = mysql & "Floorcode=" & mPrefix & "pFloorcode,"
            mysql = mysql & "Price=" & mPrefix & "pPrice,"
            mysql = mysql & "Roomstatus=" & mPrefix & "pRoomstatus,"
            mysql = mysql & "Comments=" & mPrefix & "pComments "
            mysql = mysql & "Where Roomcode=" & mPrefix & "pRoomcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.AddWithValue(mPrefix & "pRefdoc", TxtRefdoc.Text)
                .Parameters.AddWithValue(mPrefix & "pRoomname", TxtRoomname.Text)
                ' The room type, building and floor codes come from GetRoomtypecode, GetBuildcode
                ' and GetFloorcode rather than straight from a control.
                .Parameters.AddWithValue(mPrefix & "pRoomtypecode", GetRoomtypecode())
                .Parameters.AddWithValue(mPrefix & "pBuildcode", GetBuildcode())
                .Parameters.AddWithValue(mPrefix & "pFloorcode", GetFloorcode())
                .Parameters.AddWithValue(mPrefix & "pPrice", TxtPrice.Value)
                ' Only the first three characters of the status combo text are stored; a selection
                ' reading "ABCDE" stores "ABC".
                .Parameters.AddWithValue(mPrefix & "pRoomstatus", Mid(ComboRoomstatus.Text, 1, 3))
                .Parameters.AddWithValue(mPrefix & "pComments", TxtComments.Text)
                .Parameters.AddWithValue(mPrefix & "pRoomcode", TxtRoomcode.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' The picture is written in a second statement because each provider needs its own
            ' binary type: Binary for OLE DB, Image for SQL Server and LongBlob for MySQL.
            Select Case myDatabasetype
                Case 0
                    mysql = "Update Roomcode Set "
                    mysql += "Roompicture=Roompictures "
                    mysql += "Where Roomcode=Roomcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Connection = myConn
                        ' The picture value is chosen in this order: the newly chosen file's
                        ' bytes; otherwise DBNull when the picture box is empty; otherwise the
                        ' bytes held in mBitConvert.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Roompictures", myDbType.Binary, myImage.Length).Value = myImage
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Roompictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Roompictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        ' The room code is bound as a VarChar of size 30 to match the Where
                        ' clause.
                        .Parameters.Add("Roomcodes", myDbType.VarChar, 30).Value = TxtRoomcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With

                Case 1
                    mysql = "Update Roomcode Set "
                    mysql += "Roompicture=@Roompictures "
                    mysql += "Where Roomcode=@Roomcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Roompictures", myDbType.Image, myImage.Length).Value = myImage
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Roompictures", myDbType.Image).Value = DBNull.Value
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
                    mysql = "Update Roomcode Set "
                    mysql += "Roompicture=@Roompictures "
                    mysql += "Where Roomcode=@Roomcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mysql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Roompictures", myDbType.LongBlob, myImage.Length).Value = myImage
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Roompictures", myDbType.LongBlob).Value = DBNull.Value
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
            ' The commit is reached only after both updates succeed. The form fields are then
            ' cleared only when myClearText is "Y".
            myTr.Commit()
            myConn.Close()
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' Any exception shows the error text and attempts a rollback. A failure of the
            ' rollback itself is swallowed, so the first error is the one the user sees.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch ex2 As Exception

            End Try
        Finally
            ' The Finally block runs on every path, including the not-found exit. It returns the
            ' form title to Add mode and closes the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

End Class
