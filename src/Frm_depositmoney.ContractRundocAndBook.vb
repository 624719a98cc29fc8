' Looks up records for a deposit-money form in one of three database providers, chosen by
' myDatabasetype: 0 for OLE DB, 1 for SQL Server and 2 for MySQL. Each lookup replaces the shared
' myConn and myCmd fields, opens a connection from myStrConn and reads into the shared mySqldr. It
' copies only the first row into text boxes or labels, then closes the reader and the connection,
' and any error is shown in a message box after mErrorMsg. ShowArcard fills card and room details,
' Rundoc proposes the next document number, ShowAcccode picks an account when a receive or pay
' amount is entered, and ShowBookcode fills book details after the seek dialog. Because the
' connection, command and reader are shared fields, these lookups have to run one after another
' and must not overlap.
Imports System.Windows.Forms
Imports System.Drawing

Imports System.Data
Imports System.Data.SqlClient

Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the card and occupant fields from the active Arcardhead row that matches mSeekcode,
    ''' taken as a card document when mType is "Card" and as a room code for any other mType.
    ''' </summary>
    Private Sub ShowArcard(ByVal mSeekcode As String, ByVal mType As String)
        ' A myDatabasetype other than 0, 1 or 2 builds nothing new, so myConn and myCmd keep
        ' whatever objects they last held.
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
        Dim mySql As String = ""
        Dim myDr As OleDbDataReader
        Dim mDr As SqlDataReader
        Dim myDr2 As MySqlDataReader
        Dim myResult As Integer
        Try
            ' The connection string can only be set on a closed connection, so an open one is
            ' closed first.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Only cards whose Cardstatus is 'N' are matched.
            mySql = "Select *  From Arcardhead  Where Cardstatus ='N' "
            ' OLE DB binds by position through "?", while the other providers bind by the name
            ' @Seekcode. The parameter below therefore always carries that name, and it fits both
            ' styles.
            Dim mParam As String = If(myDatabasetype = 0, "?", "@Seekcode")
            If mType = "Card" Then
                mySql = mySql & " And Arcarddoc=" & mParam & " "
            Else
                mySql = mySql & " And Roomcode=" & mParam & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' Declared as Object, so the same lines serve the parameter type of each provider.
                Dim mPrm As Object = .CreateParameter()
                mPrm.ParameterName = "@Seekcode"
                ' A Nothing seek code is sent as an empty string.
                mPrm.Value = If(mSeekcode, "")
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row, and HasRows then tells whether any row matched. When
            ' nothing matched, every field keeps its previous text.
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
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnRundoc_Click(sender As Object, e As EventArgs) Handles BtnRundoc.Click
        ' Puts the form title into Add mode and flags, through mChkrundoc, that the number came
        ' from this button.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub
    Private Sub Rundoc()
        ' When myRunDoc is "N", numbering is switched off and TxtDocno is left untouched.
        If myRunDoc = "N" Then Exit Sub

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
        Dim mySql As String = ""
        Dim myDr As OleDbDataReader
        Dim mDr As SqlDataReader
        Dim myDr2 As MySqlDataReader
        Dim myResult As Integer

        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Only the first row of Docno is read, and it holds the prefix and the last counter
            ' used.
            mySql = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The prefix is trimmed of surrounding spaces and joined to the counter plus one,
                ' so a prefix "DP " with counter 41 gives "DP" followed by RunDigit(42). This
                ' method does not write the new counter back.
                TxtDocno.Text = Trim(mySqldr.Item("Depositdocref")) & RunDigit((mySqldr.Item("Depositdocrun") + 1))
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The reader may not exist if opening the connection or running the query failed.
            If mySqldr IsNot Nothing Then mySqldr.Close()
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtRecvdeposit_EditValueChanged(sender As Object, e As EventArgs) Handles TxtRecvdeposit.EditValueChanged
        ' A positive receive amount zeroes the pay amount and selects a pay-type 16 account.
        ' Zeroing the other box fails that box's own "> 0" test, so the two handlers do not undo
        ' each other.
        If TxtRecvdeposit.Value > 0 Then
            TxtPaydeposit.Value = 0
            Call ShowAcccode("16")
        End If
    End Sub

    Private Sub TxtPaydeposit_EditValueChanged(sender As Object, e As EventArgs) Handles TxtPaydeposit.EditValueChanged
        ' Mirrors the receive handler, zeroing the receive amount and selecting a pay-type 23
        ' account.
        If TxtPaydeposit.Value > 0 Then
            TxtRecvdeposit.Value = 0
            Call ShowAcccode("23")
        End If
    End Sub

    Private Sub TxtRecvdeposit_Leave(sender As Object, e As EventArgs) Handles TxtRecvdeposit.Leave
    End Sub

    Private Sub TxtPaydeposit_Leave(sender As Object, e As EventArgs) Handles TxtPaydeposit.Leave
    End Sub
    ''' <summary>
    ''' Shows the first account for the given pay type.
    ''' </summary>
    Private Sub ShowAcccode(ByVal mType As String)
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
        Dim mySql As String = ""
        Dim myDr As OleDbDataReader
        Dim mDr As SqlDataReader
        Dim myDr2 As MySqlDataReader
        Dim myResult As Integer
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            mySql = "Select * From Acccode "
            ' Any mType other than "16" or "23" adds no filter, so all accounts are searched.
            If mType = "16" Then
                mySql = mySql & " Where Paytype='16' "
            ElseIf mType = "23" Then
                mySql = mySql & " Where Paytype='23' "
            End If

            ' Sorting makes the row that is shown the one with the lowest Acccode.
            mySql = mySql & " Order by Acccode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                LbAcccode.Text = mySqldr.Item("Acccode")
                LbAccdes.Text = mySqldr.Item("Accdes")
                LbAcctype.Text = mySqldr.Item("Acctype")
                LbPaytype.Text = mySqldr.Item("Paytype")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Frm_seekbookcode runs as a modal dialog at myScreenX, myScreenY and hands back its choice
    ''' through the shared myFormParameterStrA.
    ''' </summary>
    Private Sub BtnAddbook_Click(sender As Object, e As EventArgs) Handles BtnAddbook.Click
        Dim myFrm As New Frm_seekbookcode
        myFrm.Location = New Point(myScreenX, myScreenY)
        myFrm.ShowDialog(Me)
        ' An empty or blank choice leaves the book labels as they were.
        If Trim(myFormParameterStrA).Length > 0 Then Call ShowBookcode(myFormParameterStrA)
    End Sub
    Private Sub ShowBookcode(ByVal SeekCode As String)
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
        Dim mySql As String = ""
        Dim myDr As OleDbDataReader
        Dim mDr As SqlDataReader
        Dim myDr2 As MySqlDataReader
        Dim myResult As Integer
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            mySql = "Select * From Bookcode "
            ' An empty SeekCode adds no filter, so the first book by code is shown.
            If SeekCode.Length > 0 Then
                mySql = mySql & " Where Bookcode=" & If(myDatabasetype = 0, "?", "@Seekcode") & " "
            End If
            mySql = mySql & " Order by Bookcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' The parameter is added only when the query has a placeholder for it.
                If SeekCode.Length > 0 Then
                    Dim mPrm As Object = .CreateParameter()
                    mPrm.ParameterName = "@Seekcode"
                    mPrm.Value = SeekCode
                    .Parameters.Add(mPrm)
                End If
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                LbBookcode.Text = mySqldr.Item("Bookcode")
                LbBookdes.Text = mySqldr.Item("Bookdes")
                LbBookname.Text = mySqldr.Item("Bookname")
                LbBookacc.Text = mySqldr.Item("Bookacc")
            Else
                LbBookcode.Text = ""
                LbBookdes.Text = ""
                LbBookname.Text = ""
                LbBookacc.Text = ""
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
End Class
