Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports TorriRio.AppUtility

Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the form as a new Personcode row inside one ReadCommitted transaction, once the add
    ''' right is not "N", the code is not blank and the user answers Yes. It first looks the code up
    ''' and stops with mDupMsg if a row already exists. It then inserts sixteen columns, where
    ''' Prguser keeps only the first character of ComboPrguser. A separate UPDATE writes
    ''' Personpicture with the binary type of the provider chosen by myDatabasetype. The picture
    ''' bytes come from the file in mPathfile when one was picked, else from mBitConvert (kept by
    ''' ShowPersoncode) while the box shows an image, else DBNull. Any failure shows mErrorMsg,
    ''' rolls back and closes the connection.
    ''' </summary>
    Private Sub AddData()
        Dim mSql As String
        Dim myOdr As OleDbDataReader
        Dim myOletr As OleDbTransaction
        Dim mysdr As SqlDataReader
        Dim trans As SqlTransaction
        Dim mymdr As MySqlDataReader
        Dim mysqltr As MySqlTransaction
        Dim ex As Exception
        Dim myFilesize As Integer
        Dim myIndex As Integer
        Dim myfile() As Byte

        If mCanadd = "N" Then Exit Sub
        If Trim(TxtPersoncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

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

        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * From  Personcode Where Personcode=@Personcodes"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Personcodes", TxtPersoncode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            If Trim(mPathfile).Length > 0 Then
                myfile = System.IO.File.ReadAllBytes(mPathfile)
            End If

            mSql = "Insert Into Personcode (Personcode,Persontitle,Personname,Personnickname,Personidcard,Depart,Positions,Personaddr1,Personaddr2,"
            mSql = mSql + "Persontel,Personfax,Personmail,Personwebsite,Prguser,Passwords,Comments) "
            mSql = mSql + " Values (@Personcode,"
            mSql = mSql + "@Persontitle,"
            mSql = mSql + "@Personname,"
            mSql = mSql + "@Personnickname,"
            mSql = mSql + "@Personidcard,"
            mSql = mSql + "@Depart,"
            mSql = mSql + "@Positions,"
            mSql = mSql + "@Personaddr1,"
            mSql = mSql + "@Personaddr2,"
            mSql = mSql + "@Persontel,"
            mSql = mSql + "@Personfax,"
            mSql = mSql + "@Personmail,"
            mSql = mSql + "@Personwebsite,"
            mSql = mSql + "@Prguser,"
            mSql = mSql + "@Passwords,"
            mSql = mSql + "@Comments)"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Personcode", TxtPersoncode.Text)
                .Parameters.AddWithValue("@Persontitle", TxtPersontitle.Text)
                .Parameters.AddWithValue("@Personname", TxtPersonname.Text)
                .Parameters.AddWithValue("@Personnickname", TxtPersonnickname.Text)
                .Parameters.AddWithValue("@Personidcard", TxtPersonidcard.Text)
                .Parameters.AddWithValue("@Depart", TxtDepart.Text)
                .Parameters.AddWithValue("@Positions", TxtPositions.Text)
                .Parameters.AddWithValue("@Personaddr1", TxtPersonaddr1.Text)
                .Parameters.AddWithValue("@Personaddr2", TxtPersonaddr2.Text)
                .Parameters.AddWithValue("@Persontel", TxtPersontel.Text)
                .Parameters.AddWithValue("@Personfax", TxtPersonfax.Text)
                .Parameters.AddWithValue("@Personmail", TxtPersonmail.Text)
                .Parameters.AddWithValue("@Personwebsite", TxtPersonwebsite.Text)
                .Parameters.AddWithValue("@Prguser", Mid(ComboPrguser.Text, 1, 1))
                .Parameters.AddWithValue("@Passwords", TxtPassword.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            Select Case myDatabasetype
                Case 0

                    mSql = "Update Personcode Set "
                    mSql = mSql & "Personpicture=Personpictures "
                    mSql = mSql & "Where Personcode=Personcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Personpictures", myDbType.Binary, myfile.Length).Value = myfile
                        Else
                            If Personpicture.Image Is Nothing Then
                                .Parameters.Add("Personpictures", myDbType.Binary).Value = DBNull.Value
                            Else
                                .Parameters.Add("Personpictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                Case 1

                    mSql = "Update Personcode Set "
                    mSql = mSql & "Personpicture=@Personpictures "
                    mSql = mSql & "Where Personcode=@Personcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Personpictures", myDbType.Image, myfile.Length).Value = myfile
                        Else
                            If Personpicture.Image Is Nothing Then
                                .Parameters.Add("@Personpictures", myDbType.Image).Value = DBNull.Value
                            Else
                                .Parameters.Add("@Personpictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If

                        .Parameters.Add("@Personcodes", myDbType.VarChar, 30).Value = TxtPersoncode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Dispose()
                    End With
                Case 2

                    mSql = "Update Personcode Set "
                    mSql = mSql & "Personpicture=@Personpictures "
                    mSql = mSql & "Where Personcode=@Personcodes "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Personpictures", myDbType.LongBlob, myfile.Length).Value = myfile
                        Else
                            If Personpicture.Image Is Nothing Then
                                .Parameters.Add("@Personpictures", myDbType.LongBlob).Value = DBNull.Value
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

            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then ClearText()

        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try

    End Sub

End Class
