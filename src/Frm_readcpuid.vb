''' <summary>
''' Shows this machine's id the way Frm_login builds it for its ID label:
''' "[ mySID : processor - MAC ]". It shows nothing else of the licence.
''' </summary>
Public Class Frm_readcpuid

    Private Sub Frm_readcpuid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mMac As String
        ' The MAC part comes from Frm_login's own functions: the login that opened this form, or
        ' a login form made only for them (it is never shown).
        Dim mLogin As Frm_login = TryCast(Me.Owner, Frm_login)
        Dim mNew As Boolean = (mLogin Is Nothing)
        If mNew Then mLogin = New Frm_login
        Try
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
        TxtID.Text = "[ " & mySID & " : " & GetCPU() & " - " & mMac & " ]"
    End Sub

    ''' <summary>
    ''' The processor part, as Frm_login's GetCPU (private there) makes it: the last five
    ''' characters of the processor id, then the clock speed and the number of cores, or "NONE".
    ''' </summary>
    Private Function GetCPU() As String
        Dim mProcessorid As String = ""
        Dim mMaxClockSpeed As String = ""
        Dim mNumberOfCores As String = ""
        Try
            Using mCpuID As New System.Management.ManagementObjectSearcher("Select * From Win32_Processor")
                For Each mCPUnow As System.Management.ManagementObject In mCpuID.Get
                    mProcessorid = mCPUnow("ProcessorID")
                    mMaxClockSpeed = mCPUnow("MaxClockSpeed")
                    mNumberOfCores = mCPUnow("NumberOfCores")
                Next
            End Using
            If Trim(mProcessorid).Length > 0 And Trim(mMaxClockSpeed).Length > 0 And Trim(mNumberOfCores).Length > 0 Then
                Dim mLen As Integer = Trim(mProcessorid).Length
                Return Mid(mProcessorid, mLen - 4, mLen) & " - " & Trim(mMaxClockSpeed) & Trim(mNumberOfCores)
            End If
            Return "NONE"
        Catch ex As Exception
            Return "NONE"
        End Try
    End Function

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Me.Close()
    End Sub

End Class
