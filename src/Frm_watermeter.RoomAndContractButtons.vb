' Both button handlers open a lookup dialog modally, then load a card with ShowArcard when the
' dialog leaves a non-empty value in the shared myFormParameterStrA.
Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

#Region "WATERMETER - POWERMETER ENTRY"
    Private Sub RpRoomcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpRoomcode.ButtonClick
        Dim myForm As New Frm_seekroomcode
        myForm.Location = New Point(myScreenX, myScreenY)

        myForm.TxtReservetype.Text = "1"
        ' StrB is set before the dialog opens and cleared afterwards, so the "OCC" value does not
        ' carry over into later lookups.
        myFormParameterStrB = "OCC"
        myForm.ShowDialog(Me)
        myForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' The period is the year text, a dash, and the first two characters of the month text.
            ShowArcard("CARDNO", myFormParameterStrA, "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
        End If
        myFormParameterStrB = ""
    End Sub

    Private Sub RpArcarddoc_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpArcarddoc.ButtonClick
        Dim myForm As New Frm_seekarcard
        myForm.Location = New Point(myScreenX, myScreenY)
        myForm.ShowDialog(Me)
        myForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ' Both arguments here come back from the dialog through the shared fields.
            ShowArcard(myFormParameterStrA, myFormParameterStrB, "DChn", TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
        End If

    End Sub

#End Region
End Class
