' Fills the maintenance form's document number from the Docno table and lets the user pick a
' reference document through one of three search dialogs. Rundoc builds a connection and command
' for the provider chosen by myDatabasetype, reads the first Docno row, and joins its prefix with
' the incremented run counter. The seek handler opens a dialog chosen by the bill type combo, then
' reads the picked document back from shared form-parameter fields.
Partial Public Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

    Private Sub Rundoc()
        ' When myRunDoc is "N", the document number is left as it is.
        If myRunDoc = "N" Then Exit Sub
        ' Values 0, 1 and 2 select OleDb, SQL Server and MySQL. Any other value keeps whatever
        ' myConn and myCmd already hold.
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
        Dim strQ As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            strQ = "Select * From Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strQ
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Only the first row is used. For example, prefix "MT" with run 41 gives "MT"
                ' followed by RunDigit(42).
                TxtDocno.Text = Trim(mySqldr.Item("Maintaindocref")) & RunDigit(mySqldr.Item("Maintaindocrun") + 1)
            End If
            mySqldr.Read()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is closed on the error path too.
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekdoc.Click
        If ComboRefbilltype.SelectedIndex = 0 Then
            Dim FrmSeekbill As New Frm_seekbillingother
            FrmSeekbill.Location = New Point(myScreenX, myScreenY)
            FrmSeekbill.ShowDialog(Me)
            ' A blank myFormParameterStrA means no document was picked, so the fields stay
            ' unchanged. Only this bill type also copies a total, from myFormParameterStrF.
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtRefdoc.Text = myFormParameterStrA
                TxtTotalall.Value = myFormParameterStrF
            End If
        ElseIf ComboRefbilltype.SelectedIndex = 1 Then
            Dim FrmSeek As New Frm_seekcalccardedit
            FrmSeek.Location = New Point(myScreenX, myScreenY)
            FrmSeek.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtRefdoc.Text = myFormParameterStrA
            End If
        ElseIf ComboRefbilltype.SelectedIndex = 2 Then
            Dim FrmSeek As New Frm_seekinsuremoney
            FrmSeek.Location = New Point(myScreenX, myScreenY)
            ' The label is set before ShowDialog, so the dialog has "O" when it opens.
            FrmSeek.LbDoctype.Text = "O"
            FrmSeek.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtRefdoc.Text = myFormParameterStrA
            End If
        End If
    End Sub

End Class
