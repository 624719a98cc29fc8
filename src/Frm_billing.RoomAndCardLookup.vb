' Loads a calculation card into the billing form in one of two ways: by room code when the room
' box loses focus, or by a key read from myFormParameterStrA after the card search dialog closes.
Partial Public Class Frm_billing
    Inherits System.Windows.Forms.Form

#Region " Refresh & Reset"
    Private Sub TxtRefdoctrans_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRefdoctrans.Leave
    End Sub
    Private Sub TxtRoomcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRoomcode.Leave
        ' A blank room box skips the lookup.
        If TxtRoomcode.Text.Length > 0 Then ShowCalccard(TxtRoomcode.Text, "ROOM")
    End Sub
    Private Sub BtnRefdoctrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefdoctrans.Click
        Dim frm_seek As New Frm_seekcalccardedit
        frm_seek.Location = New System.Drawing.Point(129, 101)
        ' The dialog label gets the year and month texts joined by a hyphen.
        frm_seek.LbChkpay.Text = TxtYear.Text & "-" & ComboMonth.Text
        frm_seek.ShowDialog(Me)
        ' ShowDialog blocks until the dialog closes, so this check runs afterwards; Trim makes a
        ' whitespace-only value count as empty, and then no card is shown.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowCalccard(myFormParameterStrA, "CARD")
        End If

    End Sub
#End Region


End Class
