' Closes the billing form, or loads a billing record through ShowBilling by document number, typed
' into TxtDocno or read from myFormParameterStrA after the seek dialog.
Imports TorriRio.myModule
Imports MySql.Data.MySqlClient

Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Whitespace-only input loads nothing, but ShowBilling gets the untrimmed text.
        If Trim(TxtDocno.Text).Length > 0 Then
            ShowBilling(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim vform = New Frm_seekbilling With {.Location = New Point(129, 101)}
        vform.ShowDialog(Me)
        ' ShowDialog blocks, so this value is read only after the seek form closes.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowBilling(myFormParameterStrA)
        End If
    End Sub
End Class
