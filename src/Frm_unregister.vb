Imports System.IO

''' <summary>
''' Removes this machine's activation: the licence file (myFilepath &amp; myXFile) that Frm_login's
''' ModifyFile rewrote after a correct key is replaced by a fresh one, as CreateFile makes it for a
''' machine that has none, and ReadFile reads it back, so myActivate is "Y" and the next login
''' asks for the key again.
''' </summary>
Public Class Frm_unregister

    Dim mConfirmMsg As String = "ต้องการยกเลิกการลงทะเบียนโปรแกรมของเครื่องนี้หรือไม่ ? "
    Dim mDoneMsg As String = "ยกเลิกการลงทะเบียนเรียบร้อย การเข้าสู่ระบบครั้งต่อไปจะต้องป้อนรหัส Activate "
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "

    Private Sub Frm_unregister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage <> "TH" Then
            Me.Text = "Unregister"
            LabelInfo.Text = "Remove this machine's registration. The next login asks for the activate code again."
            BtnUnregister.Text = "Unregister"
            BtnClose.Text = "Close"
            mConfirmMsg = "Remove this machine's registration ? "
            mDoneMsg = "Registration removed. The next login asks for the activate code. "
            mErrorMsg = "Error ! "
        End If
    End Sub

    Private Sub BtnUnregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUnregister.Click
        If MessageBox.Show(mConfirmMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim mPath As String = myFilepath & myXFile
            If File.Exists(mPath) Then File.Delete(mPath)
            Call CreateFile(myXFile)
            Call ReadFile(myXFile)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
        MessageBox.Show(mDoneMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
