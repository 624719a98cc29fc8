' Applies a per-form language file when the form loads. The Load handler calls
' CreateLanguageFileNoGrid and SetLanguage before reading Text into mFormtext, so mFormtext holds
' whatever caption SetLanguage left. SetLanguage reads the file line by line and splits each line
' on commas. The first field picks the handler: control captions, radio buttons, combo items, form
' text, tool strips, or one of five stored message strings.
Partial Public Class Frm_reparcardremain
    Inherits System.Windows.Forms.Form

    Private Sub Frm_reparcardremain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileNoGrid(Me, TabControl)
        SetLanguage()
        mFormtext = Text
        CleckPermission()
        ClearText()
    End Sub
    Private Sub SetLanguage()
        ' The file is named after the form's Name, inside the Language folder under the startup
        ' path. If it is missing, the controls and message fields are left unchanged.
        Dim LangFile As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If System.IO.File.Exists(LangFile) = False Then
            Exit Sub
        End If
        Dim ostrmLangFile As System.IO.StreamReader
        ostrmLangFile = System.IO.File.OpenText(LangFile)
        Try
            ' The three combos are emptied first, so CMB records fill them from a blank list.
            ComboCardstatus.Items.Clear()
            ComboMonth.Items.Clear()
            ComboCondition.Items.Clear()
            Dim strBuf As String
            Dim LangType As String
            Dim Words() As String
            strBuf = ostrmLangFile.ReadLine
            Do Until strBuf Is Nothing
                Words = Split(strBuf, ",")
                LangType = Trim(Words(0))
                If LangType = "LAB" Or LangType = "BTN" Or LangType = "CHB" Or _
                    LangType = "TOT" Or LangType = "GRB" Or LangType = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, Words)
                End If
                If LangType = "RBT" Then ShowLangRadio(Me, TabControl, Words)
                If LangType = "CMB" Then ShowLangCombo(Me, TabControl, Words)
                If LangType = "FRM" Then ShowLangForm(Me, Words)
                If LangType = "TST" Or LangType = "TSP" Then ShowLangToolStrip(Me, Words)
                If LangType = "MSG" Then
                    ' On MSG lines the second field is the key, and only these five keys are
                    ' stored.
                    If Words(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(Words(1), Words)
                    If Words(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(Words(1), Words)
                    If Words(1) = "DUP" Then mDupMsg = ShowLangMSG(Words(1), Words)
                    If Words(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(Words(1), Words)
                    If Words(1) = "ERR" Then mErrorMsg = ShowLangMSG(Words(1), Words)
                End If
                strBuf = ostrmLangFile.ReadLine
                ' VB's Trim turns Nothing into an empty string. So reading stops at the first
                ' blank line as well as at the end of the file.
                If Trim(strBuf).Length = 0 Then
                    Exit Do
                End If
            Loop
            ostrmLangFile.Close()
        Finally
            If Not ostrmLangFile Is Nothing Then
                DirectCast(ostrmLangFile, IDisposable).Dispose()
            End If
        End Try
    End Sub

End Class
