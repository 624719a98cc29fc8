' Keeps line amounts in the main grid up to date and links the guest grid and the condition boxes
' to other forms. Editing an account or guest code looks up its details, and editing a quantity or
' price recomputes that row's total as quantity times price. Leaving the rent box pushes its value
' into every row whose Paytype is "11" and recomputes those totals. Both cell handlers act only
' while mChkLoop is True, and the rent update clears it for the length of its loop.
Imports DevExpress.XtraEditors.Repository

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form


    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = True Then


            Select Case e.Column.Name

                Case "Acccode"
                    Dim MyString As String = e.Value
                    ' A code of "-" is skipped, so no lookup runs for it.
                    If Not Trim(MyString) = "-" Then
                        ShowAcccode(MyString)
                    End If

                Case "Quan"
                    Dim MyValue As Decimal = If(IsDBNull(e.Value), 0D, e.Value)
                    If Not Trim(MyValue) = "-" Then
                        Calcmoney()
                    End If

                Case "Price"
                    Dim MyPrice As Decimal = If(IsDBNull(e.Value), 0D, e.Value)
                    If Not Trim(MyPrice) = "-" Then
                        Calcmoney()
                    End If


                 End Select

        End If

    End Sub


    Sub Calcmoney()
        ' A null Quan or Price counts as 0, so Quan 3 and Price 250 give Sumprice 750, and an
        ' empty Price gives 0.
        GridView.GetFocusedDataRow().Item("Sumprice") = If(IsDBNull(GridView.GetFocusedDataRow().Item("Quan")), 0D, GridView.GetFocusedDataRow().Item("Quan")) * If(IsDBNull(GridView.GetFocusedDataRow().Item("Price")), 0D, GridView.GetFocusedDataRow().Item("Price"))
    End Sub


    Private Sub GridViewGuest_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewGuest.CellValueChanged
        If mChkLoop = True Then


            Select Case e.Column.Name


                Case "Arcode"
                    Dim MyString As String = e.Value
                    If Not Trim(MyString) = "-" Then
                        ShowArcode(MyString, "G")
                    End If

            End Select

        End If
    End Sub


    Private Sub BtnOpenAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenAr.Click

        ' Convert.ToString turns a null cell into an empty string, so nothing happens when the
        ' focused guest row has no code.
        If Convert.ToString(GridViewGuest.GetRowCellValue(GridViewGuest.FocusedRowHandle, GridViewGuest.Columns("Arcode"))) <> "" Then

            Dim mResult As String
            mResult = OpenPermission("Frm_arcode")
            If mResult = "Y" Then
                ' If CheckForm returns True, no new window is opened.
                If CheckForm("Frm_arcode") = True Then
                    Exit Sub
                End If

                Dim mFrm As Frm_arcode
                mFrm = New Frm_arcode
                mFrm.MdiParent = Frm_main
                mFrm.Show()
                mFrm.ShowArcode(GridViewGuest.GetRowCellValue(GridViewGuest.FocusedRowHandle, GridViewGuest.Columns("Arcode")))
            End If

        End If

    End Sub

    Private Sub TxtRentmoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRentmoney.Leave

        ' Clearing the flag stops each SetRowCellValue below from firing GridView_CellValueChanged
        ' and running Calcmoney again.
        mChkLoop = False

        Dim Mquan As Decimal
        For i As Integer = 0 To GridView.RowCount - 1
            Mquan = If(IsDBNull(GridView.GetRowCellValue(i, GridView.Columns("Quan"))), 0D, GridView.GetRowCellValue(i, GridView.Columns("Quan")))
            ' For example, with Quan 2 and a rent of 1500, Price becomes 1500 and Sumprice 3000.
            If GridView.GetRowCellValue(i, GridView.Columns("Paytype")) = "11" Then
                GridView.SetRowCellValue(i, GridView.Columns("Price"), TxtRentmoney.Value)
                GridView.SetRowCellValue(i, GridView.Columns("Sumprice"), TxtRentmoney.Value * Mquan)
            End If
        Next
        mChkLoop = True
    End Sub

    Private Sub BtnWatercondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWatercondition.Click
        Dim mFrm As New Frm_seekcondition
        mFrm.Location = New Point(129, 101)
        ' Both condition buttons use the same picker, and only this label differs: "W" here, "E"
        ' below.
        mFrm.LbChktype.Text = "W"
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        ' myFormParameterStrA is read after the dialog closes, and a blank or whitespace value
        ' leaves the text box unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtWatercondition.Text = myFormParameterStrA
        End If

    End Sub

    Private Sub BtnElectriccondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnElectriccondition.Click
        Dim mFrm As New Frm_seekcondition
        mFrm.Location = New Point(129, 101)
        mFrm.LbChktype.Text = "E"
        mFrm.ShowDialog(Me)
        mFrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtElectriccondition.Text = myFormParameterStrA
        End If
    End Sub

End Class
