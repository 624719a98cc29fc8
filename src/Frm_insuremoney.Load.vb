' On load, sets up and applies language text, saves the resulting caption in mFormtext, then calls
' CleckPermission and ClearText.
Partial Public Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    Private Sub Frm_insuremoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub

End Class
