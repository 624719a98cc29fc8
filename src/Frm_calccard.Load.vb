' On load, the form runs its language setup for its tabs and grid, stores its title, then calls
' its permission and field-clearing routines.
Imports System.Data.OleDb
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class Frm_calccard
    Inherits System.Windows.Forms.Form

    Private Sub Frm_calccard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, Me.GridControl)
        Call SetLanguage()
        ' The title is captured after SetLanguage runs, so mFormtext holds whatever text that call
        ' leaves.
        Me.mFormtext = Me.Text
        Call CleckPermission()
        Call ClearText()
    End Sub

End Class
