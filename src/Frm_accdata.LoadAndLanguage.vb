' Applies localized text to the form when it loads, then runs the permission check and the text
' reset. SetLanguage reads a comma-separated language file line by line and uses each line's first
' field to choose a shared helper that updates controls, tool tips, radio buttons, combos, tool
' strips, the grid or the form itself. Lines keyed MSG instead store translated message strings in
' form fields such as mAddMsg and mErrorMsg for use elsewhere. mFormtext is captured only after
' SetLanguage has run, so it holds the translated caption.
Partial Public Class Frm_accdata
    Inherits System.Windows.Forms.Form

    Private Sub Frm_accdata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ' An FRM line may have replaced the caption by this point, so the saved title is the
        ' localized one.
        mFormtext = Me.Text

        CleckPermission()
        ClearText()


    End Sub

    Private Sub SetLanguage()
        ' The file is named after the form's Name property, for example Language\Frm_accdata.ns
        ' under the startup folder.
        Dim FILE_NAME As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim sLine As String
        Dim mKey As String
        Dim arrText() As String

        ' If the file is missing, no text is replaced and the message fields keep their existing
        ' values.
        If IO.File.Exists(FILE_NAME) = False Then
        Else
            Using objReader As IO.StreamReader = IO.File.OpenText(FILE_NAME)
                sLine = objReader.ReadLine()
                Do While sLine IsNot Nothing

                    arrText = Split(sLine, ",")

                    ' Trimming lets a key written with spaces, such as " LAB", still match.
                    mKey = Trim(arrText(0))
                    If mKey = "LAB" Or mKey = "BTN" Or mKey = "CHB" Or mKey = "TOT" Or mKey = "GRB" Or mKey = "TAB" Then
                        ShowLangText(Me, TabControl, ToolTip, arrText)
                    End If
                    If mKey = "RBT" Then
                        ShowLangRadio(Me, TabControl, arrText)

                    End If
                    If mKey = "FRM" Then
                        ShowLangForm(Me, arrText)

                    End If
                    If mKey = "CMB" Then
                        ShowLangCombo(Me, TabControl, arrText)

                    End If
                    If mKey = "TST" Or mKey = "TSP" Then
                        ShowLangToolStrip(Me, arrText)

                    End If
                    If mKey = "GRD" Then
                        ShowLangGrid(Me, GridView, arrText)

                    End If

                    ' The second field chooses which message field receives the text; an MSG line
                    ' with any other code is read but has no effect.
                    If mKey = "MSG" Then
                        If arrText(1) = "ADD" Then
                            mAddMsg = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "EDT" Then
                            mEditMsg = ShowLangMSG(arrText(1), arrText)

                        End If

                        If arrText(1) = "DEL" Then
                            mDeleteMsg = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "WAN" Then
                            mWarningMsg = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "WAN2" Then
                            mWarningMsg2 = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "CHKD" Then
                            mChkDeposit = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "WAN4" Then
                            mWarningMsg4 = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "DUP" Then
                            mDupMsg = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "NFD" Then
                            mNotFoundMsg = ShowLangMSG(arrText(1), arrText)

                        End If
                        If arrText(1) = "ERR" Then
                            mErrorMsg = ShowLangMSG(arrText(1), arrText)

                        End If

                    End If

                    sLine = objReader.ReadLine()
                    ' A blank line stops reading, so any lines after it are ignored. At end of
                    ' file ReadLine returns Nothing, which Trim turns into an empty string, so
                    ' this same check also ends the loop.
                    If Trim(sLine).Length = 0 Then
                        Exit Do
                    End If
                Loop

                objReader.Close()

            End Using

        End If
    End Sub


End Class
