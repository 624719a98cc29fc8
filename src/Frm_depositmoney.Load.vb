' On load, runs language setup for the form and tab control, records the title, checks permission,
' then clears the text.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_depositmoney
    Inherits System.Windows.Forms.Form

    Private Sub Frm_depositmoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, Me.TabControl)
        SetLanguage()
        ' Read after SetLanguage, so this keeps whatever title that call leaves.
        mFormtext = Me.Text
        '--- Check Permission ---
        Call CleckPermission()

        Call ClearText()
    End Sub

End Class
