' Sets up the form on load by filling in the current year, building and applying language text,
' saving the caption, running CleckPermission, then ClearText.
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Design
Imports Stimulsoft.Base.Localization
Imports Stimulsoft.Controls
Imports System.Drawing.Printing
Imports Stimulsoft.Base
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Print
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.CrossTab

Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    Private Sub Frm_watermeter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Year returns an Integer, which is implicitly converted to text for the box.
        TxtYear.Text = Year(Date.Now)
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' Read after SetLanguage, so mFormtext keeps the caption as it stands after language text
        ' is applied.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub

End Class
