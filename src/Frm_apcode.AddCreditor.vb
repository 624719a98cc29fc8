' Adds one creditor record to the Apcode table from the form's fields, using OleDb, SQL Server or
' MySQL depending on myDatabasetype (0, 1 or 2). All database work runs in one ReadCommitted
' transaction on the form-level myConn, myCmd and myTr, which every step reuses. When both
' run-number flags are "Y", the next creditor code is first drawn from Docno and the counter is
' advanced. The code is then checked for duplicates, the text columns are inserted, and the
' picture is stored by a second UPDATE. Everything is committed only at the end.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns silently when adding is disabled. It returns with a message when the code box is
    ''' blank or the user declines the confirmation. Any later exception is reported and rolled back
    ''' rather than rethrown.
    ''' </summary>
    Private Sub AddData()

        Dim mPicStream As Byte()
        Dim mCmd As String
        Dim myReader As OleDbDataReader
        Dim myTrO As OleDbTransaction

        Dim myReaderS As SqlDataReader
        Dim myTrS As SqlTransaction

        Dim myReaderM As MySqlDataReader
        Dim myTrM As MySqlTransaction

        Dim intResult As Integer
        Dim myException As Exception
        Dim myRunNo As Integer
        Dim mValues As Object()
        ' Builds placeholders. OleDb binds by position, so it always gets "?". The other two
        ' providers get named markers, for example mParam(3) gives "@p3". For OleDb, the order in
        ' which parameters are added must therefore match the order of the placeholders in the
        ' SQL.
        Dim mParam As Func(Of Integer, String) = Function(n As Integer) If(myDatabasetype = 0, "?", "@p" & n)

        If mCanadd = "N" Then Exit Sub
        ' The code box must be non-empty here even when a run number will replace its text below.
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' Fresh provider objects are created on each call. myDbType's own value is not used; below
        ' it serves only to name the provider's type members such as Binary, Image or LongBlob.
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

        mCmd = ""

        Try
            With myConn
                ' Closes the connection if it is open, because the connection string can only be
                ' changed while it is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every command below is attached to this transaction. A failure in the insert or
            ' picture update therefore also undoes the run-number increment.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' A code is drawn only when both flags are "Y". mChkrundoc is reset to "N" in the
            ' Finally block, so each draw needs it set again.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    mCmd = "Select * From Docno"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    ' Only the first Docno row is read. HasRows is false when the table is empty,
                    ' and in that case the typed code is kept.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' For example, Apcoderef "AP" and Apcoderun 41 give "AP" followed by
                        ' RunDigit(42), and 42 is then written back as the new counter.
                        TxtApcode.Text = Trim(CStr(mySqldr.Item("Apcoderef"))) & RunDigit(CInt(mySqldr.Item("Apcoderun") + 1))
                        myRunNo = CInt(mySqldr.Item("Apcoderun"))
                        myRunNo += 1
                        mySqldr.Close()
                        ' There is no WHERE clause, so every Docno row gets the new counter.
                        mCmd = "Update Docno Set " _
                             & "Apcoderun=" & myRunNo & ""
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Closes the reader on the path where no Docno row was found.
                    mySqldr.Close()
                End If
            End If

            ' เช็คข้อมูลที่บันทึกว่าบันทึกไปหรือยัง
            mCmd = "Select * From  Apcode Where Apcode=" & mParam(0)
            ' The command object is reused, so the old parameters must be cleared before the code
            ' is bound.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue(mParam(0), TxtApcode.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An existing row with this code stops the add. Exit Sub still runs the Finally block,
            ' and nothing is committed.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' Process Image
            If Trim(mPathfile).Length > 0 Then mPicStream = System.IO.File.ReadAllBytes(mPathfile)

            ' There are 22 columns, matched one-for-one by mParam(0) to mParam(21) and by the 22
            ' entries in mValues. Adding a column means changing all three together, in the same
            ' order.
            mCmd = "Insert Into  Apcode (Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Aptel,Apfax,Apemail,Apwebsite,Apbirthday,Apidcard, "
            mCmd = mCmd & " Apbranchcode,Apgroupcode,Apcontactname1,Apcontacttel1,Apcontactdes1,Apcontactname2,Apcontacttel2,Apcontactdes2, "
            mCmd = mCmd & " Comments,Usercode,Username) "
            mCmd = mCmd & " Values( " & mParam(0) & ", "
            mCmd = mCmd & mParam(1) & ", "
            mCmd = mCmd & mParam(2) & ", "
            mCmd = mCmd & mParam(3) & ", "
            mCmd = mCmd & mParam(4) & ", "
            mCmd = mCmd & mParam(5) & ", "
            mCmd = mCmd & mParam(6) & ", "
            mCmd = mCmd & mParam(7) & ", "
            mCmd = mCmd & mParam(8) & ", "
            mCmd = mCmd & mParam(9) & ", "
            mCmd = mCmd & mParam(10) & ", "
            mCmd = mCmd & mParam(11) & ", "
            mCmd = mCmd & mParam(12) & ", "
            mCmd = mCmd & mParam(13) & ", "
            mCmd = mCmd & mParam(14) & ", "
            mCmd = mCmd & mParam(15) & ", "
            mCmd = mCmd & mParam(16) & ", "
            mCmd = mCmd & mParam(17) & ", "
            mCmd = mCmd & mParam(18) & ", "
            mCmd = mCmd & mParam(19) & ","
            mCmd = mCmd & mParam(20) & ","
            mCmd = mCmd & mParam(21) & ") "
            ' Almost every value is passed as the raw text box string, including Apbirthday. The
            ' group code comes from GetApgroupcode(), and the last two values are the current
            ' user's code and name.
            mValues = New Object() {TxtApcode.Text, TxtAptitle.Text, TxtApname.Text, TxtApaddr1.Text, TxtApaddr2.Text, _
                                    TxtAptel.Text, TxtApfax.Text, TxtApemail.Text, TxtApwebsite.Text, TxtApbirthday.Text, _
                                    TxtApidcard.Text, TxtApbranchcode.Text, GetApgroupcode(), TxtApcontactname1.Text, _
                                    TxtApcontacttel1.Text, TxtApcontactdes1.Text, TxtApcontactname2.Text, TxtApcontacttel2.Text, _
                                    TxtApcontactdes2.Text, TxtComments.Text, myUserCode, myUserName}
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mCmd
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Parameter n gets the name mParam(n), which matches its placeholder. Under OleDb
                ' all names are "?" and only this loop order binds them.
                For n As Integer = 0 To mValues.Length - 1
                    .Parameters.AddWithValue(mParam(n), mValues(n))
                Next
                .ExecuteNonQuery()
            End With

            ' The picture is written in a separate statement with each provider's own binary type:
            ' Binary for OleDb, Image for SQL Server, LongBlob for MySQL.
            Select Case myDatabasetype

                Case 0
                    ' For OleDb, the parameters are added in the order their names appear,
                    ' Appictures then Apcodes, as positional binding needs.
                    mCmd = "Update Apcode Set "
                    mCmd = mCmd + "Appicture=Appictures "
                    mCmd = mCmd + "Where Apcode=Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Parameters.Clear()

                        ' The picture source is picked in three cases. A chosen file supplies its
                        ' bytes. An empty picture box stores DBNull. Otherwise the bytes already
                        ' held in mBitConvert are stored.
                        If mPathfile.Length > 0 Then
                            .Parameters.Add("Appictures", myDbType.Binary, mPicStream.Length).Value = mPicStream
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("Appictures", myDbType.Binary).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("Appictures", myDbType.Binary, mBitConvert.Length).Value = mBitConvert
                        End If

                        ' The code is bound as VarChar of size 30 to locate the row inserted
                        ' above.
                        .Parameters.Add("Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Case 1
                    mCmd = "Update Apcode Set "
                    mCmd = mCmd + "Appicture=@Appictures "
                    mCmd = mCmd + "Where Apcode=@Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Parameters.Clear()

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.Image, mPicStream.Length).Value = mPicStream
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("@Appictures", myDbType.Image).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Appictures", myDbType.Image, mBitConvert.Length).Value = mBitConvert
                        End If

                        .Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Case 2
                    mCmd = "Update Apcode Set "
                    mCmd = mCmd + "Appicture=@Appictures "
                    mCmd = mCmd + "Where Apcode=@Apcodes "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Parameters.Clear()

                        If mPathfile.Length > 0 Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob, mPicStream.Length).Value = mPicStream
                        ElseIf Picture.Image Is Nothing Then
                            .Parameters.Add("@Appictures", myDbType.LongBlob).Value = System.DBNull.Value
                        Else
                            .Parameters.Add("@Appictures", myDbType.LongBlob, mBitConvert.Length).Value = mBitConvert
                        End If

                        .Parameters.Add("@Apcodes", myDbType.VarChar, 30).Value = TxtApcode.Text
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

            End Select

            ' The commit happens only after the run number, the insert and the picture update have
            ' all succeeded.
            myTr.Commit()
            myConn.Close()

            ' The form is cleared for the next entry only when myClearText is "Y".
            If myClearText = "Y" Then ClearText()

        Catch myException
            MessageBox.Show(mErrorMsg + myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback has its own Try, so a failing rollback cannot replace the first error. This
            ' can happen when the connection never opened or the transaction already ended.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every exit, including the duplicate return and errors, so a stale
            ' request for a run number never carries over.
            mChkrundoc = "N"
            ' The caption is reset to Add mode through SetMode.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
