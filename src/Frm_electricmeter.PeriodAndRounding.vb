' Builds a year-month period key from the year box and the month combo and passes it to a loading
' routine when the month changes, the year box loses focus or the All button is clicked. SetGrid
' walks the grid by moving the focused row and rounds both meter readings to two decimals.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Engine


Partial Public Class Frm_electricmeter
    Inherits System.Windows.Forms.Form

    Private Sub ComboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMonth.SelectedIndexChanged
        ' Mid keeps only the first two characters of the month text, so each month entry must
        ' begin with its two-digit month number.
        ShowElectric(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub

    Private Sub TxtYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtYear.Leave
        ShowElectric(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub


    Private Sub SetGrid()
        ' The flag stays cleared while rows are rewritten, and the Finally block restores it even
        ' if rounding throws.
        mChkLoop = False
        Try

            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                ' Only non-negative readings are rounded, so 12.3456 becomes 12.35 and negative
                ' values are left unchanged.
                If GridView.GetFocusedRowCellValue("OldElectricmeter") >= 0 Then
                    GridView.SetFocusedRowCellValue("OldElectricmeter", Math.Round(GridView.GetFocusedRowCellValue("OldElectricmeter"), 2))
                End If
                If GridView.GetFocusedRowCellValue("Electricmeter") >= 0 Then
                    GridView.SetFocusedRowCellValue("Electricmeter", Math.Round(GridView.GetFocusedRowCellValue("Electricmeter"), 2))
                End If
                ' The loop reads and writes through the focused row, so each MoveNext is what
                ' advances it to the next row.
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAll.Click
        ' Uses the same period key as the month and year handlers but loads through the refresh
        ' routine instead.
        ShowElectricRefreshroom(TxtYear.Text & "-" & Mid(ComboMonth.Text, 1, 2))
    End Sub

End Class
