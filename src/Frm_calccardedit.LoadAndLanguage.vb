' When the form loads, it builds a language file from its controls and grid and then reads it
' back. The file supplies captions, tooltips, radio and combo texts, grid headers, tool strip
' texts and message strings. SetLanguage reads one comma-separated record per line and passes each
' record to a helper chosen by its trimmed first field. MSG records are stored in form-level
' message fields. Order matters: language is applied before the caption is saved into mFormtext,
' and permission checks and clearing run last.
Partial Public Class Frm_calccardedit
    Inherits System.Windows.Forms.Form

    Private Sub Frm_calccardedit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()

        ' This runs after SetLanguage, so it captures any caption an FRM record applied, not the
        ' designer text.
        mFormtext = Me.Text
        CleckPermission()
        ClearText()
    End Sub
    Private Sub SetLanguage()
        ' The path comes from the form's Name, so this form reads Language\Frm_calccardedit.ns
        ' under the startup folder.
        Dim Path As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim mStr, mCode As String
        Dim Filex As IO.StreamReader

        Dim mArrayStr() As String

        ' Without a file, every control keeps its designer text, and the combos keep their
        ' designer items.
        If IO.File.Exists(Path) = False Then Exit Sub
        ' Both combos are emptied only when a language file exists.
        ComboTaxtype.Items.Clear() : ComboMonth.Items.Clear()

        Filex = IO.File.OpenText(Path)
        Try
            mStr = Filex.ReadLine
            Do Until mStr Is Nothing
                ' Field 0 is the record type and field 1 its key. Any text containing a comma
                ' splits into extra fields.
                mArrayStr = Split(mStr, ",")

                ' Trimming lets " LAB" still match.
                mCode = Trim(mArrayStr(0))

                If mCode = "LAB" Or mCode = "BTN" Or mCode = "CHB" Or mCode = "TOT" Or mCode = "GRB" Or mCode = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mArrayStr)
                End If

                If mCode = "RBT" Then
                    ShowLangRadio(Me, TabControl, mArrayStr)
                End If

                If mCode = "CMB" Then
                    ShowLangCombo(Me, TabControl, mArrayStr)
                End If

                If mCode = "FRM" Then
                    ShowLangForm(Me, mArrayStr)
                End If

                If mCode = "TST" Or mCode = "TSP" Then
                    ShowLangToolStrip(Me, mArrayStr)
                End If

                If mCode = "GRD" Then
                    ShowLangGrid(Me, GridView, mArrayStr)
                End If

                If mCode = "MSG" Then
                    ' MSG records need a second field. A later record with the same key overwrites
                    ' the earlier message.
                    If mArrayStr(1) = "ADD" Then
                        mAddMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "EDT" Then
                        mEditMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "DEL" Then
                        mDeleteMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN" Then
                        mWarningMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN1" Then
                        mWarningMsg1 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN2" Then
                        mWarningMsg2 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN3" Then
                        mWarningMsg3 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN4" Then
                        mWarningMsg4 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN5" Then
                        mWarningMsg5 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN6" Then
                        mWarningMsg6 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "WAN7" Then
                        mWarningMsg7 = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If

                    If mArrayStr(1) = "CLP" Then
                        mDeletePicture = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "DUP" Then
                        mDupMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                    If mArrayStr(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mArrayStr(1), mArrayStr)
                    End If
                End If
                mStr = Filex.ReadLine
                ' Reading stops at the first blank or whitespace-only line. At end of file, Trim
                ' turns Nothing into an empty string, so the loop also ends here.
                If Trim(mStr).Length = 0 Then Exit Do
            Loop
            Filex.Close()
        Finally
            ' The reader is released even if a helper throws partway through the file.
            If Not Filex Is Nothing Then
                Filex.Dispose()
            End If
        End Try

    End Sub

End Class
