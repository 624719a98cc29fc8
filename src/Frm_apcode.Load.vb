' Handles form load: prepares language text for the form and its tab control, saves the caption,
' checks permission, then clears the text boxes.
Imports MySql.Data.MySqlClient
Imports System.Type

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form


#Region " Private "

    Private Sub Frm_apcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        ' The caption is saved after this call, so it keeps whatever text the form has once this
        ' step runs.
        SetLanguage()

        '---- Default ----'
        mFormtext = Me.Text

        '---- Check Permission ----'
        CleckPermission()
        '---- Clear Textbox ----'
        ClearText()
    End Sub


#End Region


End Class
