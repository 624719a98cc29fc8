''' <summary>
''' The program's name and version (myVersion, myVersionNo) and the company settings that
''' Frm_main_Load sets and Frm_login's SetCompany reads from the Company table.
''' </summary>
Public Class Frm_about

    ''' <summary>
    ''' Labels start with Thai captions and switch to English for any myLanguage other than "TH".
    ''' The version line and a seven-line company block are then built from shared variables.
    ''' </summary>
    Private Sub Frm_about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mVersion As String = "เวอร์ชัน"
        Dim mTel As String = "โทร"
        Dim mFax As String = "แฟกซ์"
        Dim mMail As String = "อีเมล"
        Dim mWeb As String = "เว็บไซต์"
        Dim mTax As String = "เลขประจำตัวผู้เสียภาษี"
        '
        If myLanguage <> "TH" Then
            Me.Text = "About"
            GroupBoxCompany.Text = "Company"
            BtnOK.Text = "OK"
            mVersion = "Version"
            mTel = "Tel"
            mFax = "Fax"
            mMail = "E-mail"
            mWeb = "Web site"
            mTax = "Tax ID"
        End If
        '
        LabelProgram.Text = "TorriRio"
        ' Trim drops the extra space when myVersionNo is empty, so myVersion "SS" with no number
        ' shows "Version SS" with no trailing space.
        LabelVersion.Text = mVersion & " " & Trim(myVersion & " " & myVersionNo)
        '
        LabelCompany.Text = myCompanyName & vbCrLf & _
            myCompanyAddr1 & vbCrLf & _
            myCompanyAddr2 & vbCrLf & _
            mTel & " : " & myCompanyTel & "   " & mFax & " : " & myCompanyFax & vbCrLf & _
            mMail & " : " & myCompanyMail & vbCrLf & _
            mWeb & " : " & myCompanyWeb & vbCrLf & _
            mTax & " : " & myCompanyTax
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Closing the form is the button's only action.
        Me.Close()
    End Sub

End Class
