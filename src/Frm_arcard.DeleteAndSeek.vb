' Cancels an AR card document and looks documents up on this form. The delete button needs a
' document number and the status combo at its first entry, then shows a cancel-type dialog. The
' type it returns through the shared myFormParameterStrA goes to DeleteData. DeleteData connects
' with the provider chosen by myDatabasetype and checks that the header exists. It then checks
' unpaid details and, in one transaction, frees the linked room and writes the cancel type into
' Cardstatus. Leaving the document box, or picking from the seek dialog, loads a document through
' ShowArcard.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        If Trim(TxtArcarddoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Any status index above 0 stops here, while -1 (no selection) still goes on.
        If ComboCardstatus.SelectedIndex > 0 Then Exit Sub
        Dim myForm = New Frm_chkcancelcard
        myForm.ShowDialog(Me)
        ' The dialog reports its choice through the shared myFormParameterStrA, so a blank value
        ' means nothing was chosen and nothing is deleted.
        If Trim(myFormParameterStrA).Length > 0 Then
            DeleteData(myFormParameterStrA)
        End If
    End Sub

    Private Function ParamMark(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub DeleteData(ByVal mCanceltype As String)
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtArcarddoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Each call builds a fresh connection and command for the provider; any myDatabasetype
        ' other than 0 to 2 leaves the previous objects in place.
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
        Dim mSql As String
        mSql = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From  Arcardhead Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            ' HasRows tells whether the query matched anything, whatever Read returned, so a
            ' missing document stops here before any write.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' Cancel type "C" skips this check; any other type is refused while any detail row of
            ' the document still has Paystatus 'N'.
            If mCanceltype <> "C" Then
                mSql = "Select * From  Arcarddetail Where Arcarddoc=" & ParamMark("Arcarddoc") & " And Paystatus='N' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
            End If
            ' From here every command runs under myTr, so freeing the room and changing the card
            ' status commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '*** Clear Roomstatus ***
            '*** Find Arcardhead Data 
            mSql = "Select * From  Arcardhead Where Arcarddoc=" & ParamMark("Arcarddoc") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The room code is copied out before the reader closes, because the update below
                ' cannot run on this connection while the reader is open.
                Dim mRoomcode As String = mySqldr.Item("Roomcode")
                mySqldr.Close()
                ' ** Update Room Data
                mSql = "Update Roomcode Set "
                mSql = mSql & " Refdoc =''," ' Clear status
                mSql = mSql & " Roomstatus = 'EMP' "
                mSql = mSql & " Where Roomcode=" & ParamMark("Roomcode") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Roomcode", mRoomcode)
                    .ExecuteNonQuery()
                End With

            End If
            ' This second Close covers the path where no header row was found inside the
            ' transaction.
            mySqldr.Close()

            mSql = " Update Arcardhead Set  "
            mSql = mSql & " Cardstatus=" & ParamMark("Cardstatus") & " "
            mSql = mSql & " Where Arcarddoc =" & ParamMark("Arcarddoc") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' The parameters are added in the same order as their markers in the SQL, which
                ' the positional OleDb binding depends on.
                .Parameters.AddWithValue("@Cardstatus", mCanceltype)
                .Parameters.AddWithValue("@Arcarddoc", TxtArcarddoc.Text)
                .ExecuteNonQuery()
            End With
            myTr.Commit()
            myConn.Close()
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A failure can happen before a transaction is begun or after the commit, so any error
            ' from Rollback is swallowed.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' The Finally block also runs after the early Exit Sub paths inside Try, so the
            ' connection is always closed.
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    Private Sub TxtArcarddoc_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtArcarddoc.Leave
        If TxtArcarddoc.Text.Length > 0 Then
            ' Any non-empty text, even spaces alone, triggers a lookup, unlike the delete path,
            ' which trims first.
            ShowArcard(TxtArcarddoc.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myForm = New Frm_seekarcard
        myForm.Location = New Point(120 + 9, 90 + 11)
        myForm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcard(myFormParameterStrA)
        End If
    End Sub

End Class
