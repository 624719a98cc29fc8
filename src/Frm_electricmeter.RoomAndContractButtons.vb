' Two grid-button handlers each open a search form modally at the stored screen position. Only
' when myFormParameterStrA is non-blank afterwards do they call ShowArcard with the selection and
' a year-month period, so the choice travels through the shared myFormParameterStrA and
' myFormParameterStrB fields rather than a return value.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports DevComponents.DotNetBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports Microsoft.VisualBasic

Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    Private Sub RpRoomcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpRoomcode.ButtonClick
        Dim myForm As New Frm_seekroomcode
        myForm.Location = New Point(myScreenX, myScreenY)
        myForm.TxtReservetype.Text = "1"
        ' Set before ShowDialog so it holds this value while the search form is open, and reset
        ' once the dialog returns.
        myFormParameterStrB = "OCC"
        myForm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ' The period is the year text, a hyphen and the month's first two characters, so a
            ' month entry starting "07" yields a period ending "-07".
            Call ShowArcard("CARDNO", myFormParameterStrA, "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
        End If
        myFormParameterStrB = ""
    End Sub

    Private Sub RpArcarddoc_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpArcarddoc.ButtonClick
        Dim myForm As New Frm_seekarcard
        myForm.Location = New Point(myScreenX, myScreenY)
        myForm.ShowDialog(Me)
        If Trim(myFormParameterStrA).Length > 0 Then
            ' Unlike the room search, both the lookup key and its value come from the two shared
            ' fields after the dialog closes.
            Call ShowArcard(myFormParameterStrA, myFormParameterStrB, "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
        End If
    End Sub

End Class
