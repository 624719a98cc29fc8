' Saves edits to an existing creditor record in the Apcode table from the form's fields, using one
' transaction over an OleDb, SQL Server or MySQL connection picked by myDatabasetype. EditData
' first checks the edit permission flag, a non-empty code, the user's confirmation and that the
' row exists. It then writes the text columns and the picture column as two separate updates on
' the same reused command. Afterwards it commits, optionally clears the form, and always resets
' the run flag and the window title to Add mode once the transaction block is entered.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports Stimulsoft.Report.Export

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

#Region "Edit Data"
    ''' <summary>
    ''' Does nothing when mCanedit is "N", when the code box is blank, or when the user answers No;
    ''' these early exits happen before the Try block, so the Finally reset does not run for them.
    ''' </summary>
    Private Sub EditData()
        Dim mStrSql As String = ""
        Dim mPicData() As Byte

        If mCanedit = "N" Then
            Exit Sub
        End If

        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Chooses the provider from myDatabasetype: 0 gives OleDb, 1 gives SqlClient and 2 gives
        ' MySqlClient; any other value keeps whatever objects the shared fields already hold.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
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
        ' OleDb uses positional parameters, so its placeholders only need to be unique text; for
        ' code "Apcode" the name becomes "pApcode" on OleDb and "@pApcode" on the other two
        ' providers.
        Dim mPrm As String = If(myDatabasetype = 0, "p", "@p")
        Try
            With myConn
                ' The connection object is shared at form level, so an open one is closed before
                ' its connection string is replaced.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Both updates run under this ReadCommitted transaction, so the text fields and the
            ' picture are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mStrSql = "Select * From  Apcode Where Apcode=" & mPrm & "Apcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.AddWithValue(mPrm & "Apcode", TxtApcode.Text)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first matching row; HasRows false means no record has this code,
            ' so the edit stops and nothing is written.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                ' This exit is inside Try, so the Finally block still runs and resets the title
                ' and the run flag.
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The picture file is read only when a new file path was chosen; otherwise mPicData
            ' stays unset and the picture update falls back to the current image.
            If Trim(mPathfile).Length > 0 Then mPicData = File.ReadAllBytes(mPathfile)

            'UPDATE MASTER
            mStrSql = "Update Apcode Set "
            mStrSql = mStrSql & "Aptitle=" & mPrm & "Aptitle, "
            mStrSql = mStrSql & "Apname=" & mPrm & "Apname, "
            mStrSql = mStrSql & "Apaddr1=" & mPrm & "Apaddr1, "
            mStrSql = mStrSql & "Apaddr2=" & mPrm & "Apaddr2, "
            mStrSql = mStrSql & "Aptel=" & mPrm & "Aptel, "
            mStrSql = mStrSql & "Apfax=" & mPrm & "Apfax, "
            mStrSql = mStrSql & "Apemail=" & mPrm & "Apemail, "
            mStrSql = mStrSql & "Apwebsite=" & mPrm & "Apwebsite, "
            mStrSql = mStrSql & "Apbirthday=" & mPrm & "Apbirthday, "
            mStrSql = mStrSql & "Apidcard=" & mPrm & "Apidcard, "

            mStrSql = mStrSql & "Apbranchcode=" & mPrm & "Apbranchcode, "
            mStrSql = mStrSql & "Apgroupcode=" & mPrm & "Apgroupcode, "

            mStrSql = mStrSql & "Apcontactname1=" & mPrm & "Apcontactname1, "
            mStrSql = mStrSql & "Apcontacttel1=" & mPrm & "Apcontacttel1, "
            mStrSql = mStrSql & "Apcontactdes1=" & mPrm & "Apcontactdes1, "
            mStrSql = mStrSql & "Apcontactname2=" & mPrm & "Apcontactname2, "
            mStrSql = mStrSql & "Apcontacttel2=" & mPrm & "Apcontacttel2, "
            mStrSql = mStrSql & "Apcontactdes2=" & mPrm & "Apcontactdes2, "

            mStrSql = mStrSql & "Comments=" & mPrm & "Comments,"
            mStrSql = mStrSql & "Usercode=" & mPrm & "Usercode, "
            mStrSql = mStrSql & "Username=" & mPrm & "Username "
            mStrSql = mStrSql & "Where Apcode=" & mPrm & "Apcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Connection = myConn
                .Transaction = myTr
                ' Clears the Apcode parameter left from the existence check, because the same
                ' command object is reused here.
                .Parameters.Clear()
                ' For OleDb the order of these parameters must match the order of the placeholders
                ' in the statement above, from Aptitle through Username and then Apcode last.
                .Parameters.AddWithValue(mPrm & "Aptitle", TxtAptitle.Text)
                .Parameters.AddWithValue(mPrm & "Apname", TxtApname.Text)
                .Parameters.AddWithValue(mPrm & "Apaddr1", TxtApaddr1.Text)
                .Parameters.AddWithValue(mPrm & "Apaddr2", TxtApaddr2.Text)
                .Parameters.AddWithValue(mPrm & "Aptel", TxtAptel.Text)
                .Parameters.AddWithValue(mPrm & "Apfax", TxtApfax.Text)
                .Parameters.AddWithValue(mPrm & "Apemail", TxtApemail.Text)
                .Parameters.AddWithValue(mPrm & "Apwebsite", TxtApwebsite.Text)
                .Parameters.AddWithValue(mPrm & "Apbirthday", TxtApbirthday.Text)
                .Parameters.AddWithValue(mPrm & "Apidcard", TxtApidcard.Text)
                .Parameters.AddWithValue(mPrm & "Apbranchcode", TxtApbranchcode.Text)
                ' Appending an empty string turns a Nothing result from GetApgroupcode into "", so
                ' the column gets an empty value rather than a missing parameter.
                .Parameters.AddWithValue(mPrm & "Apgroupcode", GetApgroupcode() & "")
                .Parameters.AddWithValue(mPrm & "Apcontactname1", TxtApcontactname1.Text)
                .Parameters.AddWithValue(mPrm & "Apcontacttel1", TxtApcontacttel1.Text)
                .Parameters.AddWithValue(mPrm & "Apcontactdes1", TxtApcontactdes1.Text)
                .Parameters.AddWithValue(mPrm & "Apcontactname2", TxtApcontactname2.Text)
                .Parameters.AddWithValue(mPrm & "Apcontacttel2", TxtApcontacttel2.Text)
                .Parameters.AddWithValue(mPrm & "Apcontactdes2", TxtApcontactdes2.Text)
                .Parameters.AddWithValue(mPrm & "Comments", TxtComments.Text)
                .Parameters.AddWithValue(mPrm & "Usercode", myUserCode & "")
                .Parameters.AddWithValue(mPrm & "Username", myUserName & "")
                .Parameters.AddWithValue(mPrm & "Apcode", TxtApcode.Text)
                .ExecuteNonQuery()
                ' Empties the collection so the picture update below starts with only its own two
                ' parameters.
                .Parameters.Clear()
            End With

            ' The picture is written in a separate statement because each provider needs its own
            ' binary type: Binary for OleDb, Image for SQL Server and LongBlob for MySQL.
            Select Case myDatabasetype
                Case 0
                    mStrSql = "Update Apcode Set "
                    mStrSql = mStrSql & "Appicture=Appictures "
                    mStrSql = mStrSql & "Where Apcode=Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSql
                        .Connection = myConn
                        ' Picture source precedence: a newly chosen file wins, then the bytes
                        ' already in mBitConvert for the displayed image; with no image the column
                        ' is set to NULL.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Appictures", myDbType.Binary, mPicData.Length).Value = mPicData
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("Appictures", myDbType.Binary).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("Appictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        ' Added after the picture parameter so that the positional OleDb order
                        ' matches Appicture first and then Apcode.
                        .Parameters.Add("Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With
                Case 1
                    mStrSql = "Update Apcode Set "
                    mStrSql = mStrSql & "Appicture=@Appictures "
                    mStrSql = mStrSql & "Where Apcode=@Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSql
                        .Connection = myConn
                        ' Same precedence as the OleDb branch, with the size taken from the byte
                        ' array so the whole image is sent.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.Image, mPicData.Length).Value = mPicData
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Appictures", myDbType.Image).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("@Appictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        .Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With
                Case 2
                    mStrSql = "Update Apcode Set "
                    mStrSql = mStrSql & "Appicture=@Appictures "
                    mStrSql = mStrSql & "Where Apcode=@Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStrSql
                        .Connection = myConn
                        ' Same precedence again; LongBlob is used for the MySQL column.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob, mPicData.Length).Value = mPicData
                        Else
                            If Picture.Image Is Nothing Then
                                .Parameters.Add("@Appictures", myDbType.LongBlob).Value = System.DBNull.Value
                            Else
                                .Parameters.Add("@Appictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                            End If
                        End If
                        .Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With
            End Select

            ' The commit happens only after both updates succeed; any exception before this point
            ' goes to the Catch block and the rollback.
            myTr.Commit()
            myConn.Close()

            ' myClearText set to "Y" empties the form fields after a successful save.
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            ' The provider's message is appended to mErrorMsg so the user sees why the save
            ' failed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback has its own Try so that a failing rollback is ignored and does not
            ' raise a second error out of the handler.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs after success, failure or the not-found exit, so the form always goes back to
            ' Add mode with the run flag off.
            mChkrundoc = "N"
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
#End Region
End Class
