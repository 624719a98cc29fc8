''' <summary>
''' Shows this machine's id the way Frm_login builds it for its ID label:
''' "[ mySID : processor - MAC ]". It shows nothing else of the licence.
''' </summary>
Public Class Frm_readcpuid

    Private Sub Frm_readcpuid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mMac As String
        Dim mCpu As String
        ' The processor and MAC parts come from Frm_login's own functions: the login that opened
        ' this form, or a login form made only for them (it is never shown).
        Dim mLogin As Frm_login = TryCast(Me.Owner, Frm_login)
        Dim mNew As Boolean = (mLogin Is Nothing)
        If mNew Then mLogin = New Frm_login
        Try
            mCpu = mLogin.GetCPU()
            mMac = mLogin.ShowMacaddress(mLogin.getMacAddress())
        Finally
            If mNew Then mLogin.Dispose()
        End Try
        '
        If myLanguage <> "TH" Then
            Me.Text = "Machine ID"
            LabelID.Text = "Machine ID"
            BtnOK.Text = "Close"
        End If
        TxtID.Text = "[ " & mySID & " : " & mCpu & " - " & mMac & " ]"
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

End Class
