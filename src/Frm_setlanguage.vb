Imports System.IO

''' <summary>
''' Chooses the program's language (TH, EN or OT). The choice goes into ProgramOption.txt as the
''' line Language=.. that ReadProgramOptionFile (Frm_main.LoadOptionsAndLanguage.vb) reads at
''' start, and into myLanguage, which every screen opened after this reads.
''' </summary>
Public Class Frm_setlanguage

    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_setlanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetLanguage()
        If myLanguage = "EN" Then
            RadioEN.Checked = True
        ElseIf myLanguage = "OT" Then
            RadioOT.Checked = True
        Else
            RadioTH.Checked = True
        End If
    End Sub

    Private Sub SetLanguage()
        If myLanguage <> "TH" Then
            Me.Text = "Language"
            BtnOK.Text = "OK"
            BtnCancel.Text = "Cancel"
            mErrorMsg = "Error ! "
        End If
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim mCode As String = "TH"
        If RadioEN.Checked Then mCode = "EN"
        If RadioOT.Checked Then mCode = "OT"
        '
        Try
            Call SaveProgramOption(mCode)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        myLanguage = mCode
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Replaces the Language line and keeps every other line as it is; without one the new line
    ''' goes first.
    ''' </summary>
    Private Sub SaveProgramOption(ByVal mCode As String)
        Dim mFileName As String = Application.StartupPath & "\ProgramOption.txt"
        Dim mLines As New List(Of String)
        Dim mFound As Boolean = False
        Dim I As Integer
        '
        If File.Exists(mFileName) Then
            mLines.AddRange(File.ReadAllLines(mFileName))
        End If
        '
        For I = 0 To mLines.Count - 1
            If Trim(Split(mLines(I), "=")(0)) = "Language" Then
                mLines(I) = "Language=" & mCode
                mFound = True
                Exit For
            End If
        Next
        If Not mFound Then
            mLines.Insert(0, "Language=" & mCode)
        End If
        '
        File.WriteAllLines(mFileName, mLines.ToArray())
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

End Class
