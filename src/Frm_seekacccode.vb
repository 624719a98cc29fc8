''' <summary>
''' Seeks an account code in Acccode by description or by code; the chosen code goes back to the
''' caller in myFormParameterStrA. The caller puts a pay type in LbChktype ("10" for other income,
''' "20" for other payments) to list only the codes of that Paytype; an empty label lists every
''' account code.
''' </summary>
Public Class Frm_seekacccode
    Inherits Frm_seekcode
    Friend WithEvents LbChktype As System.Windows.Forms.Label

    Public Sub New()
        SetSeekTable("Frm_seekacccode", "ค้นหารหัสบัญชี", "Acccode", "Acccode", "Accdes")
        mFilterfield = "Paytype"
        RadioButton1.Text = "ค้นหาจากรายละเอียด"
        AddColumn("Acccode", "รหัสบัญชี", 150)
        AddColumn("Accdes", "รายละเอียด", 350)
        AddColumn("Paytype", "ชนิดบัญชี", 100)
        AddColumn("Usecount", "หน่วยนับ", 120)
        With AddColumn("Paymoney", "ราคา/@", 120).DisplayFormat
            .FormatString = "n2"
            .FormatType = DevExpress.Utils.FormatType.Numeric
        End With
        LbChktype = New System.Windows.Forms.Label
        LbChktype.AutoSize = True
        LbChktype.Location = New System.Drawing.Point(218, 15)
        LbChktype.Name = "LbChktype"
        LbChktype.Size = New System.Drawing.Size(0, 13)
        LbChktype.TabIndex = 34
        LbChktype.Visible = False
        TabPage1.Controls.Add(LbChktype)
        TabPage1.Controls.SetChildIndex(LbChktype, 0)
    End Sub
    Public Overrides Sub SetLanguage()
        ' LbChktype holds the caller's pay type, not a text: the language file must not replace it.
        Dim mChktype As String = LbChktype.Text
        MyBase.SetLanguage()
        LbChktype.Text = mChktype
    End Sub
    Protected Overrides Function FilterValue() As String
        Return Trim(LbChktype.Text)
    End Function
End Class
