Imports System.IO

''' <summary>
''' Discount of one line. Before ShowDialog the caller puts the line total in TxtAmount.Value, the
''' current discount in Calc.Text, and the mode in myFormParameterStrC: "%" when Calc holds a
''' percent, "$" when it holds a money amount. On ToolStripSave (F2) the dialog hands back the
''' money discount in myFormParameterStrA and the percent in myFormParameterStrB (0 for a money
''' discount). Closing any other way leaves myFormParameterStrA empty.
''' </summary>
Public Class Frm_calcreduce

    Private Sub Frm_calcreduce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileNoGrid(Me, TabControl)
        Call SetLanguage()
        If myFormParameterStrC = "%" Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If
        ' Cleared so that closing with Exit or F9 leaves the caller's discounts unchanged.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        Call ShowReduce()
        Calc.Focus()
    End Sub

    Public Sub SetLanguage()
        Dim mFilePath As String = Application.StartupPath & "\Language\" & Me.Name & ".ns", mLine As String, mStr() As String
        If Not File.Exists(mFilePath) Then Exit Sub
        Using sr As StreamReader = File.OpenText(mFilePath)
            mLine = sr.ReadLine
            Do Until mLine Is Nothing
                mStr = Split(mLine, ",")
                Dim mT As String = Trim(mStr(0))
                If mT = "LAB" Or mT = "BTN" Or mT = "CHB" Or mT = "TOT" Or mT = "GRB" Or mT = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, mStr)
                End If
                If mT = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, mStr)
                End If
                If mT = "FRM" Then
                    Call ShowLangForm(Me, mStr)
                End If
                If mT = "TST" Or mT = "TSP" Then
                    Call ShowLangToolStrip(Me, mStr)
                End If
                mLine = sr.ReadLine
                ' A blank line or the end of the file ends the read.
                If Trim(mLine).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Percent mode: the money discount is the percent of TxtAmount, rounded to 2 places (10% of
    ''' 360 gives 36). Money mode: the money discount is the amount typed, and the percent is 0.
    ''' </summary>
    Private Sub CalcReduce(ByRef mMoney As Decimal, ByRef mPercent As Decimal)
        If RadioButton1.Checked = True Then
            mPercent = Calc.Value
            mMoney = Math.Round(TxtAmount.Value * mPercent / 100, 2)
        Else
            mPercent = 0
            mMoney = Calc.Value
        End If
    End Sub

    Private Sub ShowReduce()
        Dim mMoney As Decimal
        Dim mPercent As Decimal
        Call CalcReduce(mMoney, mPercent)
        TxtReduce.Value = mMoney
    End Sub

    Public Sub SaveData()
        Dim mMoney As Decimal
        Dim mPercent As Decimal
        Call CalcReduce(mMoney, mPercent)
        myFormParameterStrA = CStr(mMoney)
        myFormParameterStrB = CStr(mPercent)
        Me.Close()
    End Sub

    Private Sub ClearText()
        Calc.Value = 0
        Calc.Focus()
    End Sub

    Private Sub Calc_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calc.EditValueChanged
        Call ShowReduce()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Call ShowReduce()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub Frm_calcreduce_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If

        If e.KeyCode = Keys.F2 Then
            Call SaveData()
        End If

        If e.KeyCode = Keys.F4 Then
            Call ClearText()
        End If

        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim NewForm As New Frm_language
                NewForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                NewForm.ShowDialog()
                ' The language form's name is not a discount: the caller must not read it back.
                myFormParameterStrA = ""
            End If
        End If
    End Sub

    Private Sub Frm_calcreduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the character is dropped.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub
End Class
