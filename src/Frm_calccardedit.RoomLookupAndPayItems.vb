' Fills the card edit form's room and customer fields from an open Arcardhead record, then
' recomputes the form's totals. Both entry points end the same way: leaving the room code box and
' picking a card in the search dialog each call ShowRoomcode and then CalcData. The search dialog
' passes its pick back through the shared myFormParameterStrA. ShowRoomcode stores the
' provider-specific connection, command and reader it builds, chosen by myDatabasetype, in the
' shared myConn, myCmd and mySqldr.
Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    Private Sub TxtRoomcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        If TxtRoomcode.Text.Length > 0 Then
            ShowRoomcode(TxtRoomcode.Text, "Room")
            CalcData()
        End If
    End Sub

    Private Sub BtnSeekroomcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekroomcode.Click
        Dim FrmSeekarcard As New Frm_seekarcard()
        FrmSeekarcard.Location = New Point(129, 101)
        FrmSeekarcard.ShowDialog(Me)
        FrmSeekarcard.Dispose()
        ' A lookup by card document happens only when myFormParameterStrA is non-blank after the
        ' dialog closes.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRoomcode(myFormParameterStrA, "Card")
            CalcData()
        End If
    End Sub

    Private Sub ShowRoomcode(ByVal mSeekcode As String, ByVal mType As String)
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mySQL As String = ""
        Dim mParamname As String = "@Seekcode"
        ' OleDb (type 0) uses positional "?" placeholders, so the SQL text carries "?" while the
        ' parameter object still gets the name "@Seekcode". The other providers match the
        ' parameter by that name.
        If myDatabasetype = 0 Then mParamname = "?"
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Only records with Cardstatus 'N' are searched. An mType of "Card" matches on
            ' Arcarddoc, and any other value matches on Roomcode.
            mySQL = "Select *  From Arcardhead  Where Cardstatus ='N' "
            If mType = "Card" Then
                mySQL = mySQL & " And Arcarddoc=" & mParamname & " "
            Else
                mySQL = mySQL & " And Roomcode=" & mParamname & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                Dim mParam As Object = .CreateParameter()
                mParam.ParameterName = "@Seekcode"
                mParam.Value = mSeekcode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used. When nothing matches, every form field keeps
            ' its previous value.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtRoomcode.Text = mySqldr.Item("Roomcode")
                TxtRoomname.Text = mySqldr.Item("Roomname")
                TxtArcarddoc.Text = mySqldr.Item("Arcarddoc")
                TxtDoctitle.Text = mySqldr.Item("Doctitle")
                TxtDocname.Text = mySqldr.Item("Docname")
                TxtDocaddr1.Text = mySqldr.Item("Docaddr1")
                TxtDocaddr2.Text = mySqldr.Item("Docaddr2")
                TxtDoctel.Text = mySqldr.Item("Doctel")
                TxtDocfax.Text = mySqldr.Item("Docfax")
                TxtDocemail.Text = mySqldr.Item("Docemail")
                TxtDocidcard.Text = mySqldr.Item("Docidcard")
                TxtDocbranchcode.Text = mySqldr.Item("Docbranchcode")
                ' Taxtype is stored one-based while the combo index is zero-based, so a Taxtype of
                ' 1 selects index 0.
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtTaxrate.Value = mySqldr.Item("Taxrate")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            ' Errors from opening, querying or reading fields are shown in a warning box rather
            ' than raised to the caller.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
    End Sub

    Private Sub BtnPayitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPayitem.Click
        ' Recomputes the totals from the current form values without doing a new lookup.
        CalcData()
    End Sub
End Class
