' Localises this form at load time. Load calls CreateLanguageFileNoGrid, then SetLanguage, stores
' the caption, and then calls CleckPermission and ClearText. SetLanguage reads the form's ".ns"
' file from the Language folder under the startup path one line at a time. Each line is split on
' commas, and its first field is a tag that picks a helper for control text, radio buttons,
' combos, the form, or tool strips. MSG lines instead fill the message fields.
Partial Public Class Frm_personcode
    Inherits System.Windows.Forms.Form

    Private Sub Frm_personcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        ' Taken after SetLanguage, so mFormtext holds whatever caption the language pass left.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()

    End Sub

    Private Sub SetLanguage()

        Dim strTag As String

        Dim strfile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"

        ' With no file, controls and message fields keep their current values and ComboPrguser is
        ' not cleared.
        If IO.File.Exists(strfile) = False Then

        Else
            ComboPrguser.Items.Clear()
            Using sr As IO.StreamReader = IO.File.OpenText(strfile)
                Dim s As String
                s = sr.ReadLine()
                Do Until s Is Nothing
                    Dim strs() As String
                    strs = Split(s, ",")
                    ' A line with no comma still yields one field, so the whole trimmed line
                    ' becomes the tag.
                    strTag = Trim(strs(0))


                    If strTag = "LAB" Or strTag = "BTN" Or strTag = "CHB" Or strTag = "TOT" Or strTag = "GRB" Or strTag = "TAB" Then
                        Call ShowLangText(Me, TabControl, ToolTip, strs)
                    End If

                    If strTag = "RBT" Then
                        Call ShowLangRadio(Me, TabControl, strs)
                    End If

                    If strTag = "CMB" Then
                        Call ShowLangCombo(Me, TabControl, strs)
                    End If

                    If strTag = "FRM" Then
                        Call ShowLangForm(Me, strs)
                    End If

                    If strTag = "TST" Or strTag = "TSP" Then
                        Call ShowLangToolStrip(Me, strs)

                    End If

                    If strTag = "MSG" Then
                        ' The second field picks the target. CLP and DPM both write
                        ' mDeletePicture, so whichever appears later in the file wins.
                        If strs(1) = "ADD" Then mAddMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "EDT" Then mEditMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "DEL" Then mDeleteMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "WAN" Then mWarningMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "CLP" Then mDeletePicture = ShowLangMSG(strs(1), strs)
                        If strs(1) = "DUP" Then mDupMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "ERR" Then mErrorMsg = ShowLangMSG(strs(1), strs)
                        If strs(1) = "DPM" Then mDeletePicture = ShowLangMSG(strs(1), strs)
                    End If

                    s = sr.ReadLine()
                    ' Reading stops at the first blank or whitespace-only line, so entries after
                    ' it are ignored. At end of file, Trim(Nothing) gives an empty string and also
                    ' exits.
                    If Trim(s).Length = 0 Then
                        Exit Do
                    End If
                Loop


                sr.Close()
            End Using

        End If
    End Sub

End Class
