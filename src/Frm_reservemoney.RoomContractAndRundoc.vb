' Looks up occupied rooms and open cards to fill the tenant fields of the reservation form, and
' proposes the next document number. Leave handlers and the room-lookup button lead into
' ShowRoomcode or ShowArcard. Each builds a fresh connection and command for the provider chosen
' by myDatabasetype, binds the search value through SeekParam, and copies the first matching row
' into the text boxes. SeekParam must run after myCmd is created for the current call, because it
' adds its parameter to that command. mChkLoop is False while a lookup runs and becomes True only
' when the lookup finishes without an exception.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reservemoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A blank or all-space code is ignored here; ShowRoomcode itself rejects only an empty string.
    ''' </summary>
    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        If Trim(TxtRoomcode.Text).Length > 0 Then ShowRoomcode(TxtRoomcode.Text, "Room")
    End Sub

    ''' <summary>
    ''' The lookup dialog is modal, so the lines after ShowDialog run only once it closes. The
    ''' choice is read back from the shared myFormParameterStrA, and a blank value leaves the form
    ''' untouched.
    ''' </summary>
    Private Sub BtnRoomcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRoomcode.Click
        With New Frm_seekroomcode
            .Location = New Point(myScreenX, myScreenY)
            .TxtForm.Text = Me.Text
            myFormParameterStrB = "EMP"
            .ShowDialog(Me)
        End With
        If Trim(myFormParameterStrA).Length > 0 Then ShowRoomcode(myFormParameterStrA, "Room")
    End Sub

    Private Function SeekParam(ByVal SeekDoc As String) As String
        Dim mParam As Object
        myCmd.Parameters.Clear()
        mParam = myCmd.CreateParameter()
        mParam.ParameterName = "@SeekDoc"
        mParam.Value = SeekDoc
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@SeekDoc"
    End Function

    ''' <summary>
    ''' Finds an occupied room by room code or, for any other mType, by card document, and fills the
    ''' form from it. Only the first row in Roomcode order is read. Example: room 'A101' with status
    ''' OCC and a non-empty Refdoc triggers a second query for A101's card with Cardstatus 'N', and
    ''' that card's fields fill the tenant boxes.
    ''' </summary>
    Private Sub ShowRoomcode(ByVal SeekDoc As String, ByVal mType As String)
        If SeekDoc.Length = 0 Then Exit Sub
        Dim mSql As String
        Dim mDataset As DataSet
        Dim mOleDbDataReader As OleDbDataReader
        Dim mSqlDataReader As SqlDataReader
        Dim mMySqlDataReader As MySqlDataReader
        Dim ex As Exception
        Dim myresult As Integer
        ' Stays False if any step below throws, since only the last step in the Try sets it True.
        mChkLoop = False
        ' A new connection and command are built on every call. A myDatabasetype outside 0 to 2
        ' leaves whatever myConn and myCmd already hold.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Roomcode "
            mSql = mSql & " Where Roomstatus='OCC' "
            If mType = "Room" Then
                mSql = mSql & " And Roomcode=" & SeekParam(SeekDoc) & " "
            Else
                mSql = mSql & " And Arcarddoc=" & SeekParam(SeekDoc) & " "
            End If
            mSql = mSql & " Order by Roomcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows is tested, so an empty result just skips the fill,
            ' while a non-empty one leaves the reader on its first row for the Item reads.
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
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                ' An occupied room with a non-empty Refdoc also loads its open card (Cardstatus
                ' 'N'). With an empty Refdoc the tenant fields stay empty.
                If mySqldr.Item("Refdoc") <> "" Then
                    ' The first reader is closed before the second query, so the same connection
                    ' can run the next command.
                    mySqldr.Close()
                    mSql = "Select * From Arcardhead "
                    mSql = mSql & " Where Cardstatus='N' "
                    mSql = mSql & " And Roomcode=" & SeekParam(SeekDoc) & " "
                    mSql = mSql & " Order by Roomcode "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        TxtRoomcode.Text = mySqldr.Item("Roomcode")
                        TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                        TxtDoccode.Text = mySqldr.Item("Doccode")
                        TxtDoctitle.Text = mySqldr.Item("Doctitle")
                        TxtDocname.Text = mySqldr.Item("Docname")
                        TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                        TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                        TxtDoctel.Text = mySqldr.Item("Doctel")
                        TxtDocemail.Text = mySqldr.Item("Docemail")
                        TxtDocidcard.Text = mySqldr.Item("Docidcard")
                        TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                    End If
                End If
            Else
                ' No occupied room matched, so the typed code is kept.
                TxtRoomcode.Text = SeekDoc
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex
            ' On any failure the message is shown and the connection closed. mChkLoop stays False,
            ' and any fields already cleared stay empty.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A card number typed here is searched by Arcarddoc. As with the room box, a blank entry does
    ''' nothing.
    ''' </summary>
    Private Sub TxtArcarddoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcarddoc.Leave
        If Trim(TxtArcarddoc.Text).Length > 0 Then ShowArcard(TxtArcarddoc.Text, "Card")
    End Sub

    ''' <summary>
    ''' Loads the open card (Cardstatus 'N') by card document when mType is 'Card', otherwise by
    ''' room code, and copies its room and tenant fields into the form. Unlike ShowRoomcode, it
    ''' clears no field first, so when nothing matches the form keeps its current values.
    ''' </summary>
    Private Sub ShowArcard(ByVal SeekDoc As String, ByVal mType As String)
        If SeekDoc.Length = 0 Then Exit Sub
        Dim mSql As String
        Dim mDataset As DataSet
        Dim mOleDbDataReader As OleDbDataReader
        Dim mSqlDataReader As SqlDataReader
        Dim mMySqlDataReader As MySqlDataReader
        Dim ex As Exception
        Dim myresult As Integer
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Arcardhead "
            mSql = mSql & " Where Cardstatus='N' "
            If mType = "Card" Then
                mSql = mSql & " And Arcarddoc=" & SeekParam(SeekDoc) & " "
            Else
                mSql = mSql & " And Roomcode=" & SeekParam(SeekDoc) & " "
            End If
            mSql = mSql & " Order by Roomcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoccode.Text = mySqldr.Item("Doccode")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Switches the form caption to add mode and sets mChkrundoc before proposing a number. Rundoc
    ''' may still do nothing when myRunDoc is 'N'.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    ''' <summary>
    ''' Proposes the next reservation document number from the Docno table and writes nothing back.
    ''' Example: a stored Reservedocref of 'RS ' and a Reservedocrun of 41 give the trimmed prefix
    ''' 'RS' followed by RunDigit(42).
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then Exit Sub
        Dim mSql As String
        Dim mOleDbDataReader As OleDbDataReader
        Dim mSqlDataReader As SqlDataReader
        Dim mMySqlDataReader As MySqlDataReader
        Dim ex As Exception
        Dim myresult As Integer
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row is used. With no rows, TxtDocno keeps its current text.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtDocno.Text = Trim(mySqldr.Item("Reservedocref")) & RunDigit(mySqldr.Item("Reservedocrun") + 1)
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A received reservation amount and a paid one are kept exclusive: any positive received value
    ''' zeroes the paid value and then calls ShowAcccode with '14'. A zero or negative value changes
    ''' nothing.
    ''' </summary>
    Private Sub TxtRecvreserve_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRecvreserve.Leave
        If TxtRecvreserve.Value > 0 Then
            TxtPayreserve.Value = 0
            ShowAcccode("14")
        End If
    End Sub

End Class
