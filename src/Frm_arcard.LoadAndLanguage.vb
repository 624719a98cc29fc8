' Loads the form: it applies the language file named after the form, records the resulting
' caption, then runs the permission check and clears the entry fields. SetLanguage reads the file
' line by line, splits each line on commas and uses the first field as a tag. The tag picks a
' helper for labels, radios, combos, the form, tool strips or one of ten grids. MSG lines fill the
' message fields the form shows later.
Imports System.IO

Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    Private Sub Frm_arcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '******************** SET LANGUAGE ********************
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' This runs after SetLanguage, so the stored caption includes any change made while
        ' applying the language file.
        mFormtext = Me.Text
        '******************** Begin ********************
        CleckPermission()
        ClearText()
    End Sub

#Region " SET LANGUAGE "
    Private Sub SetLanguage()
        ' The file path is the form's Name under the Language folder beside the executable; if no
        ' file exists, SetLanguage returns before anything is cleared.
        Dim MyFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If File.Exists(MyFile) = False Then
            Exit Sub
        End If
        ' The combos are emptied only once the file is known to exist, so with no language file
        ' they keep their current items.
        ComboTaxtype.Items.Clear()
        ComboRenttype.Items.Clear()
        ComboCheckendday.Items.Clear()
        ComboCardstatus.Items.Clear()
        ComboGroupdoc.Items.Clear()
        ComboWatertype.Items.Clear()
        ComboElectrictype.Items.Clear()
        ComboMonth.Items.Clear()
        ' Open file for reading.
        Using TextFile As StreamReader = File.OpenText(MyFile)
            Dim Buffer As String = TextFile.ReadLine
            Dim ArrLang() As String
            Dim LangType As String
            ' An empty file yields Nothing on the first read, so the loop body never runs.
            Do While Buffer IsNot Nothing
                ArrLang = Split(Buffer, ",")
                ' Tags are matched by exact equality after trimming, so "GRDW" never matches the
                ' "GRD" branch and each row reaches at most one grid.
                LangType = Trim(ArrLang(0))
                If LangType = "LAB" Or LangType = "BTN" Or LangType = "CHB" Or LangType = "TOT" Or LangType = "GRB" Or LangType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, ArrLang)
                End If
                If LangType = "RBT" Then
                    ShowLangRadio(Me, TabControl, ArrLang)
                End If
                If LangType = "CMB" Then
                    ShowLangCombo(Me, TabControl, ArrLang)
                End If
                If LangType = "FRM" Then
                    ShowLangForm(Me, ArrLang)
                End If
                If LangType = "TST" Or LangType = "TSP" Then
                    ShowLangToolStrip(Me, ArrLang)
                End If
                If LangType = "GRD" Then
                    ShowLangGrid(Me, GridView, ArrLang)
                End If
                If LangType = "GRDW" Then
                    ShowLangGrid(Me, GridViewWater, ArrLang)
                End If
                If LangType = "GRDE" Then
                    ShowLangGrid(Me, GridViewElectric, ArrLang)
                End If
                If LangType = "GRDS" Then
                    ShowLangGrid(Me, GridViewMaintainroom, ArrLang)
                End If
                If LangType = "GRDG" Then
                    ShowLangGrid(Me, GridViewGuest, ArrLang)
                End If
                If LangType = "GRDC" Then
                    ShowLangGrid(Me, GridViewComplaint, ArrLang)
                End If
                If LangType = "GRDD" Then
                    ShowLangGrid(Me, GridViewCarddetail, ArrLang)
                End If
                If LangType = "GRDR" Then
                    ShowLangGrid(Me, GridViewReserve, ArrLang)
                End If
                If LangType = "GRDI" Then
                    ShowLangGrid(Me, GridViewInsure, ArrLang)
                End If
                If LangType = "GRDP" Then
                    ShowLangGrid(Me, GridViewDeposit, ArrLang)
                End If
                If LangType = "MSG" Then
                    ' A MSG row must have a second field, the message key; an unknown key is read
                    ' but not stored.
                    If ArrLang(1) = "ADD" Then mAddMsg = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "EDT" Then mEditMsg = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "DEL" Then mDeleteMsg = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "ERR" Then mErrorMsg = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "WAN" Then mWarningMsg = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "DUP" Then mDupMsg = ShowLangMSG(ArrLang(1), ArrLang)
                    If ArrLang(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(ArrLang(1), ArrLang)
                End If
                Buffer = TextFile.ReadLine
                ' Reading stops at the first blank or whitespace-only line, so later lines are
                ' ignored. At end of file Trim(Nothing) gives an empty string, which ends the loop
                ' the same way.
                If Trim(Buffer).Length = 0 Then Exit Do
            Loop
            TextFile.Close()
        End Using

    End Sub
#End Region

End Class
