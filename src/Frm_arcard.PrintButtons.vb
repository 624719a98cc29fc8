' Wires the form's Print and Design toolbar buttons to the shared PrintData routine, passing one
' letter so it can tell the two requests apart.
Imports MySql.Data.Types
Imports MySql
Imports MySql.Data.MySqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Data.OleDb 'allows us to use OleDbCommands
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
          PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' The Call keyword behaves the same as the plain call on the Print handler; only the
        ' letter passed differs.
        Call PrintData("D")
    End Sub

End Class
