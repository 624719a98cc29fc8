' Lets the user delete the room code typed in TxtRoomcode, and loads a room code when focus leaves
' that box or after a search dialog closes. DeleteData chooses the connection and command classes
' from myDatabasetype and opens myConn with myStrConn. Inside one myTr transaction it checks that
' the code exists, deletes it, commits, then calls ClearText. The shared connection, command,
' reader and transaction fields are reassigned on every delete, and the search path reads its
' result from myFormParameterStrA.
Partial Public Class Frm_roomcode
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click

        DeleteData()

    End Sub
    Private Sub DeleteData()

        ' A value of "N" stops the delete silently, before any prompt.
        If Me.mCandelete = "N" Then

            Exit Sub

        End If

        ' Trim makes a code of only spaces count as empty.
        If Trim(TxtRoomcode.Text).Length = 0 Then

            MessageBox.Show(Me.mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Exit Sub

        End If

        If MessageBox.Show(Me.mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        ' A value other than 0, 1 or 2 leaves myConn and myCmd as they already were.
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


        Dim SQLStr As String = ""

        Dim RoomcodeParam As String = "@Roomcode"
        ' OleDb binds "?" placeholders by position, so the parameter name below does not matter
        ' there.
        If myDatabasetype = 0 Then RoomcodeParam = "?"

        Try

            With myConn

                If .State = ConnectionState.Open Then

                    .Close()

                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            SQLStr = "Select * From  Roomcode Where Roomcode=" & RoomcodeParam

            With myCmd

                .CommandType = CommandType.Text
                .CommandText = SQLStr
                .Connection = myConn
                .Transaction = myTr

                .Parameters.Clear()
                Dim prm As Object = .CreateParameter()
                prm.ParameterName = "@Roomcode"
                prm.Value = Me.TxtRoomcode.Text
                .Parameters.Add(prm)

                mySqldr = .ExecuteReader

            End With

            ' The result of Read is ignored; HasRows alone decides whether the code exists.
            mySqldr.Read()

            If mySqldr.HasRows = False Then

                MessageBox.Show(Me.mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                mySqldr.Close()

                myConn.Close()

                Exit Sub

            End If

            ' The reader must be closed before the same connection can run the delete, which
            ' reuses the parameter added for the select.
            mySqldr.Close()

            SQLStr = "Delete From Roomcode "

            SQLStr = SQLStr & "Where Roomcode=" & RoomcodeParam

            With myCmd

                .CommandType = CommandType.Text
                .CommandText = SQLStr
                .Connection = myConn
                .Transaction = myTr

                .ExecuteNonQuery()

            End With

            myTr.Commit()
            myConn.Close()

            ClearText()

        Catch ex As Exception

            MessageBox.Show(Me.mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try

                ' A failing rollback is swallowed so that the message above stays the only report.
                myTr.Rollback()

            Catch

            End Try

        Finally

            ' This runs on every path, including the not-found exit.
            myConn.Close()

        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click

        Me.Close()

    End Sub

    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave

        If TxtRoomcode.Text.Length > 0 Then

            ShowRoomcode(TxtRoomcode.Text)

        End If

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        Dim frm As New Frm_seekroomcode

        frm.Location = New Point(129, 101)

        frm.TxtReservetype.Text = "1"

        frm.ShowDialog(Me)

        frm.Dispose()

        ' A blank value after the dialog closes loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then

            ShowRoomcode(myFormParameterStrA)

        End If

    End Sub

End Class
