' The year box and month list together form a period key, and each change reloads the water meter
' data for that period. SetGrid rounds the meter readings in the grid to two decimals by moving
' focus from row to row, while mChkLoop is held false.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        ' The key is the year text, a hyphen, then the first two characters of the month item, so
        ' a month item starting "03" gives "<year>-03".
        Call ShowWater(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub
    Private Sub TxtYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtYear.Leave
        Call ShowWater(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub

    Private Sub SetGrid()
        ' mChkLoop stays False only while rows are edited; the Finally block restores it.
        mChkLoop = False
        Dim I As Integer
        Try

            GridView.MoveFirst()
            ' Values are read and written through the focused row, so each pass relies on MoveNext
            ' advancing focus.
            For I = 0 To GridView.RowCount - 1
                ' Only non-negative readings are rounded, so 12.3456 becomes 12.35 and negative
                ' values are left as they are.
                If GridView.GetFocusedRowCellValue("OldWatermeter") >= 0 Then
                    GridView.SetFocusedRowCellValue("OldWatermeter", Math.Round(GridView.GetFocusedRowCellValue("OldWatermeter"), 2))

                End If

                If GridView.GetFocusedRowCellValue("Watermeter") >= 0 Then
                    GridView.SetFocusedRowCellValue("Watermeter", Math.Round(GridView.GetFocusedRowCellValue("Watermeter"), 2))
                Else
                End If
                GridView.MoveNext()
            Next
            ' Focus returns to the first row after rounding.
            GridView.MoveFirst()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAll.Click
        ' Uses the same period key as the selectors but calls ShowWaterRefreshroom instead of
        ' ShowWater.
        Call ShowWaterRefreshroom(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub

End Class
