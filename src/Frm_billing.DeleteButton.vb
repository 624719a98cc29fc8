' Routes clicks on the billing form's ToolStripDel toolbar item to the form's DeleteData routine.
Imports Microsoft.VisualBasic.PowerPacks
Imports MySql.Data.MySqlClient
Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        ' The handler passes no sender or event details.
        DeleteData()
    End Sub

End Class
