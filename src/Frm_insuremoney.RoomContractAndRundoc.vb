' Partial form code that looks up an occupied room or an active contract and fills the room,
' contract and tenant text boxes, proposes the next document number, and keeps the receive and pay
' amounts exclusive of each other. Each lookup builds its own connection and command for the
' provider chosen by myDatabasetype, opens it with myStrConn, and reads one row into the shared
' mySqldr. SeekDocMark and AddSeekDocParam must be used together so the placeholder in the SQL
' text matches the parameter bound to the shared myCmd. mChkLoop is False while a room or contract
' lookup runs and becomes True only when it ends without an exception.
Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    Private Sub TxtRoomcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        ' Whitespace-only text is skipped here, but non-empty text is passed on untrimmed.
        If Trim(TxtRoomcode.Text).Length > 0 Then
            ShowRoomcode(TxtRoomcode.Text, "Room")
        End If
    End Sub

    Private Sub BtnRoomcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRoomcode.Click
        Dim FormSearch As New Frm_seekroomcode

        ' myFormParameterStrB is set to "OCC" before the dialog opens, and the chosen code is read
        ' back from myFormParameterStrA after the dialog closes.
        FormSearch.Location = New Point(myScreenX, myScreenY)
        FormSearch.TxtForm.Text = Me.Text
        myFormParameterStrB = "OCC"
        FormSearch.ShowDialog(Me)
        ' If the dialog leaves myFormParameterStrA empty, the form is left as it is.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRoomcode(myFormParameterStrA, "Room")

        End If

    End Sub

    Private Function SeekDocMark() As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@SeekDoc"
    End Function

    Private Sub AddSeekDocParam(ByVal SeekDoc As String)
        Dim myParam As Object
        ' Parameters are cleared first because myCmd is reused for the second query in
        ' ShowRoomcode. Without this, that query would carry two parameters.
        myCmd.Parameters.Clear()
        myParam = myCmd.CreateParameter()
        myParam.ParameterName = "@SeekDoc"
        myParam.Value = SeekDoc
        myCmd.Parameters.Add(myParam)
    End Sub

    ''' <summary>
    ''' Finds an occupied room by room code, or by contract document when mType is not "Room". If
    ''' that room has a Refdoc, it then loads the tenant from the room's active contract (Cardstatus
    ''' 'N'). Both callers in this form pass "Room".
    ''' </summary>
    Private Sub ShowRoomcode(ByVal SeekDoc As String, ByVal mType As String)
        Dim mySqlStr As String
        Dim myOleDbdr As OleDb.OleDbDataReader
        Dim mySqlClientdr As SqlClient.SqlDataReader
        Dim myMysqlDbdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim Ex As Exception
        Dim i As Integer


        ' This guard catches only an empty string. Whitespace is filtered by the callers.
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        mChkLoop = False

        ' A fresh connection and command are created on every call, so nothing from an earlier
        ' lookup is carried over.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mySqlStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlStr = "Select * From Roomcode "
            mySqlStr &= " Where Roomstatus='OCC' "
            If mType = "Room" Then
                mySqlStr &= " And Roomcode=" & SeekDocMark() & " "
            Else
                mySqlStr &= " And Arcarddoc=" & SeekDocMark() & " "
            End If
            ' Only the first row is read. If several rows match, the lowest room code wins.
            mySqlStr &= " Order by Roomcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                AddSeekDocParam(SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is checked. HasRows covers the empty result, and the
            ' column reads below run only when a row exists.
            mySqldr.Read()
            ' The tenant fields are cleared first, so an earlier room's tenant does not stay.
            TxtArcarddoc.Text = ""
            TxtDoccode.Text = ""
            TxtDoctitle.Text = ""
            TxtDocname.Text = ""
            TxtDocaddr1.Text = ""
            TxtDocaddr2.Text = ""
            TxtDoctel.Text = ""
            TxtDocemail.Text = ""
            TxtDocidcard.Text = ""
            TxtDocbranchcode.Text = ""
            If mySqldr.HasRows = True Then
                ' The stored room code replaces the typed value, so the box shows the database's
                ' form of the code.
                TxtRoomcode.Text = mySqldr("Roomcode")
                If mySqldr("Refdoc") <> "" Then
                    'show arcard
                    mySqldr.Close()
                    mySqlStr = "Select * From Arcardhead "
                    mySqlStr &= " Where Cardstatus='N' "
                    mySqlStr &= " And Roomcode=" & SeekDocMark() & " "
                    mySqlStr &= " Order by Roomcode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlStr
                        .Connection = myConn
                        ' The parameter is bound again because AddSeekDocParam cleared the
                        ' command's parameter list.
                        AddSeekDocParam(SeekDoc)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The second query filters on SeekDoc as a room code even when mType is
                        ' not "Room". If the room is occupied but Refdoc is empty, or no active
                        ' contract is found, the room code is shown and the tenant fields stay empty.
                        TxtRoomcode.Text = mySqldr("Roomcode")
                        TxtArcarddoc.Text = mySqldr("Arcarddoc")
                        TxtDoccode.Text = mySqldr("Doccode")
                        TxtDoctitle.Text = mySqldr("Doctitle")
                        TxtDocname.Text = mySqldr("Docname")
                        TxtDocaddr1.Text = mySqldr("Docaddr1")
                        TxtDocaddr2.Text = mySqldr("Docaddr2")
                        TxtDoctel.Text = mySqldr("Doctel")
                        TxtDocemail.Text = mySqldr("Docemail")
                        TxtDocidcard.Text = mySqldr("Docidcard")
                        TxtDocbranchcode.Text = mySqldr("Docbranchcode")
                    End If


                End If
            Else
                ' No occupied room matched. The typed code is kept.
                TxtRoomcode.Text = SeekDoc
            End If

            ' Reader and connection are closed on the success path before mChkLoop is set. If an
            ' exception occurs, the catch closes the connection and mChkLoop stays False.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True

        Catch Ex
            ' Errors are shown to the user with the mErrorMsg prefix and are not rethrown.
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try


    End Sub

    Private Sub TxtArcarddoc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtArcarddoc.Leave
        If Trim(TxtArcarddoc.Text).Length > 0 Then
            ' The "Card" argument makes ShowArcard search by contract document and not by room.
            ShowArcard(TxtArcarddoc.Text, "Card")
        End If

    End Sub
    ''' <summary>
    ''' Loads an active contract (Cardstatus 'N') by contract document, or by room code when mType
    ''' is not "Card". Unlike ShowRoomcode, it does not clear the tenant fields first. When nothing
    ''' matches, every box keeps its earlier text.
    ''' </summary>
    Private Sub ShowArcard(ByVal SeekDoc As String, ByVal mType As String)
        Dim mySqlStr As String
        Dim myOleDbdr As OleDb.OleDbDataReader
        Dim mySqlClientdr As SqlClient.SqlDataReader
        Dim myMysqlDbdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim Ex As Exception
        Dim i As Integer


        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mySqlStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlStr = "Select * From Arcardhead "
            mySqlStr &= " Where Cardstatus='N' "
            If mType = "Card" Then
                mySqlStr &= " And Arcarddoc=" & SeekDocMark() & " "
            Else
                mySqlStr &= " And Roomcode=" & SeekDocMark() & " "
            End If
            mySqlStr &= " Order by Roomcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                AddSeekDocParam(SeekDoc)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A match overwrites the room code too, so typing a contract document also moves the
            ' form to that contract's room.
            If mySqldr.HasRows = True Then
                TxtRoomcode.Text = mySqldr("Roomcode")
                TxtArcarddoc.Text = mySqldr("Arcarddoc")
                TxtDoccode.Text = mySqldr("Doccode")
                TxtDoctitle.Text = mySqldr("Doctitle")
                TxtDocname.Text = mySqldr("Docname")
                TxtDocaddr1.Text = mySqldr("Docaddr1")
                TxtDocaddr2.Text = mySqldr("Docaddr2")
                TxtDoctel.Text = mySqldr("Doctel")
                TxtDocemail.Text = mySqldr("Docemail")
                TxtDocidcard.Text = mySqldr("Docidcard")
                TxtDocbranchcode.Text = mySqldr("Docbranchcode")

            End If

            mySqldr.Close()
            myConn.Close()
            mChkLoop = True

        Catch Ex
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The form caption is switched to Add mode and mChkrundoc is set to "Y" before a number is
        ' proposed.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()

    End Sub

    Private Sub Rundoc()

        Dim mySqlStr As String
        Dim myOleDbdr As OleDb.OleDbDataReader
        Dim mySqlClientdr As SqlClient.SqlDataReader
        Dim myMysqlDbdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim Ex As Exception
        Dim i As Integer

        ' When myRunDoc is "N", no number is proposed and TxtDocno is left for manual entry.
        If myRunDoc = "N" Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        mySqlStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The query has no filter, so the first row Docno returns is used.
            mySqlStr = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The proposed number is the trimmed prefix plus the stored counter plus one,
                ' passed through RunDigit. For example, Insuredocref "INS " and Insuredocrun 41
                ' give "INS" followed by RunDigit(42). This method only reads Docno.
                TxtDocno.Text = Trim(mySqldr("Insuredocref")) & RunDigit(mySqldr("Insuredocrun") + 1)
            End If
            mySqldr.Close()
            myConn.Close()
        Catch Ex
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub TxtRecvinsure_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRecvinsure.Leave
        ' A zero amount does nothing, so clearing the field does not reset the other amount or the
        ' account.
        If TxtRecvinsure.Value > 0 Then
            ' Receive and pay are exclusive: a positive receive amount zeroes the pay amount, and
            ' ShowAcccode is called with "15".
            TxtPayinsure.Value = 0
            ShowAcccode("15")

        End If
    End Sub

    Private Sub TxtPayinsure_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPayinsure.Leave
        ' This mirrors the receive handler: a positive pay amount zeroes the receive amount, and
        ' ShowAcccode is called with "22".
        If TxtPayinsure.Value > 0 Then
            TxtRecvinsure.Value = 0
            ShowAcccode("22")

        End If


    End Sub
End Class
