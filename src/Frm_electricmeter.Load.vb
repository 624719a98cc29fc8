' On load, puts the current year in TxtYear, then runs language setup, caption capture,
' CleckPermission and ClearText in that order.
Imports TorriRio.dt_POWATER_ELECTRICAL_data
Imports DevExpress.XtraGrid.Views
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    Private Sub Frm_electricmeter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtYear.Text = Year(Date.Now)
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Captured after SetLanguage, so it holds the caption as that call left it.
        mFormtext = Text
        CleckPermission()
        ClearText()

    End Sub

End Class
