''' <summary>
''' Lets the user pick one of three radio options and returns the choice through the shared
''' myFormParameterStrA, which Load empties and CancelData sets to R, O or C just before closing. On
''' load, the form builds a language file for its controls, and SetLanguage then applies localized
''' captions from a comma-separated .ns file in the startup folder. Keyboard shortcuts repeat the
''' toolstrip actions: F3 confirms, F4 resets and F9 exits.
''' </summary>
Public Class Frm_chkcancelcard

    ''' <summary>
    ''' Default error prefix, replaced in SetLanguage when the language file holds a MSG line whose
    ''' second field is ERR.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

#Region "Single Form Declaration"

    Private Sub Frm_chkcancelcard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        Call ClearText()

        ' Starts empty, so a caller sees an empty value when the form closes without a confirmed
        ' choice.
        myFormParameterStrA = ""

    End Sub

    Public Sub SetLanguage()
        Dim mFilePath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns", mLine As String, mStr() As String
        If Not System.IO.File.Exists(mFilePath) Then Exit Sub
        Using sr As System.IO.StreamReader = System.IO.File.OpenText(mFilePath)
            mLine = sr.ReadLine
            ' Reading stops at the end of the file or at the first blank line, so any lines after
            ' a blank one are ignored.
            Do Until mLine Is Nothing
                mStr = Split(mLine, ",")
                Dim mT As String = Trim(mStr(0))

                ' The first field of each line picks the handler; for example, a line starting
                ' with RBT goes to ShowLangRadio.
                If mT = "LAB" Or mT = "BTN" Or mT = "CHB" Or mT = "TOT" Or mT = "GRB" Or mT = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mStr)
                End If
                If mT = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mStr)
                End If
                If mT = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, mStr)
                End If
                If mT = "FRM" Then
                    Call ShowLangForm(Me, mStr)
                End If
                If mT = "TST" Or mT = "TSP" Then
                    Call ShowLangToolStrip(Me, mStr)
                End If
                If mT = "MSG" Then
                    If mStr(1) = "ERR" Then mErrorMsg = ShowLangMSG(mStr(1), mStr)
                End If

                mLine = sr.ReadLine
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

#End Region

    Private Sub ClearText()
        ' A reset selects the first option, which CancelData maps to R.
        RadioButton1.Checked = True
    End Sub


    Private Sub Frm_chkcancelcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward with a simulated Tab, and Up moves it back with
        ' Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If

        If e.KeyCode = Keys.F3 Then
            Call CancelData()
        End If

        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If

        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

        ' Ctrl+L opens the language editor only when myVersion is SN, and passes this form's name
        ' through the shared myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SN" Then
                myFormParameterStrA = Me.Name
                Dim NewForm As New Frm_language
                NewForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                NewForm.ShowDialog()
            End If
        End If


    End Sub
    Private Sub Frm_chkcancelcard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Swallows the Enter character so the key only moves focus.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If

    End Sub

    Public Sub CancelData()
        ' If no option is checked, myFormParameterStrA keeps whatever value it already held.
        If RadioButton1.Checked = True Then
            myFormParameterStrA = "R"
        ElseIf RadioButton2.Checked = True Then
            myFormParameterStrA = "O"
        ElseIf RadioButton3.Checked = True Then
            myFormParameterStrA = "C"
        End If
        Me.Close()
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call CancelData()
    End Sub
End Class
