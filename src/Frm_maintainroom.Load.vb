' Loads the form by building and applying language resources, recording the resulting title, then
' calling the permission check and ClearText.
Partial Public Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

    Private Sub Frm_maintainroom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, TabControl) ' เพื่อสร้างไฟล์ภาษา
        Call SetLanguage() 'เพื่อเรียกใช้ภาษา 
        'Language 
        mFormtext = Me.Text
        Call CleckPermission()
        Call ClearText()
    End Sub

End Class
