' Loads one deposit-money document by its number into the form and sends a toolbar save to either
' an add or an edit. ShowDepositmoney picks a provider-specific connection and command from
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). It reads the Depositmoney row, then the matching
' Accdatahead book-account row on the same connection. AddSqlParam supplies the parameters and the
' placeholder text each provider expects. The window title carries the mode that SaveData later
' reads.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    Private Function AddSqlParam(ByVal Cmd As Object, ByVal ParamName As String, ByVal Value As Object) As String
        Dim mParam As Object = Cmd.CreateParameter()
        mParam.ParameterName = "@" & ParamName
        mParam.Value = Value
        Cmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & ParamName
    End Function

    Private Sub ShowDepositmoney(ByVal SeekDoc As String)
        ' An empty document number leaves the form and mChkLoop untouched.
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        ' mChkLoop stays False while loading and becomes True only after the whole load succeeds.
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

        Dim mysql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn

                .Open()
            End With

            ' myCmd is shared between queries, so old parameters must be cleared or positional
            ' OleDb binding would shift.
            myCmd.Parameters.Clear()
            mysql = "Select * From Depositmoney "
            mysql = mysql & " Where Docno=" & AddSqlParam(myCmd, "Docno", SeekDoc) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first matching row is shown, and HasRows decides
            ' found versus not found.
            mySqldr.Read()
            ' The amounts default to 0, so a missing document shows zero deposits. They are
            ' written after the readers close.
            Dim mRecvdeposit As Decimal = 0
            Dim mPaydeposit As Decimal = 0
            If mySqldr.HasRows = True Then
                ' Setting the title to Edit makes SaveData route to EditData.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr("Docno")
                TxtRefdoc.Text = mySqldr("Refdoc")
                TxtDays.DateTime = mySqldr("Days")
                TxtTimes.Time = mySqldr("Times")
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
                mRecvdeposit = mySqldr("Recvdeposit")
                mPaydeposit = mySqldr("Paydeposit")

                TxtPart.Text = mySqldr("Part")
                TxtComments.Text = mySqldr("Comments")

                LbAcccode.Text = mySqldr("Acccode")
                LbAccdes.Text = mySqldr("Accdes")
                LbAcctype.Text = mySqldr("Acctype")
                LbPaytype.Text = mySqldr("Paytype")

                ' The reader must close before the second command runs on the same open
                ' connection.
                mySqldr.Close()
                ' Search Book account 
                myCmd.Parameters.Clear()
                mysql = "Select * From Accdatahead "
                mysql = mysql & " Where Refdoc=" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & " "
                ' Matching Frmsrc to this form's Name limits the result to account rows created
                ' from this form.
                mysql = mysql & " And Frmsrc='" & Me.Name & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    LbBookcode.Text = mySqldr("Bookcode")
                    LbBookdes.Text = mySqldr("Bookdes")
                    LbBookname.Text = mySqldr("Bookname")
                    LbBookacc.Text = mySqldr("Bookacc")
                Else
                    LbBookcode.Text = ""
                    LbBookdes.Text = ""
                    LbBookname.Text = ""
                    LbBookacc.Text = ""
                End If
                mySqldr.Close()
            End If
            ' This second Close covers the path where no deposit row was found.
            mySqldr.Close()
            TxtRecvdeposit.Value = mRecvdeposit
            TxtPaydeposit.Value = mPaydeposit

            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' On any error the message is shown, the connection is closed, and mChkLoop remains
            ' False.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try


    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Saving does nothing only when both add and edit rights are "N".
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        ' The mode is taken from the window title, with "A" meaning a new record and anything else
        ' meaning an edit.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If

    End Sub



End Class
