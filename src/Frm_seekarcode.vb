''' <summary>
''' Seeks a tenant in Arcode by name or by code; the chosen code goes back to the caller in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekarcode
    Inherits Frm_seekcode

    Public Sub New()
        SetSeekTable("Frm_seekarcode", "ค้นหารหัสลูกค้า", "Arcode", "Arcode", "Arname")
        AddColumn("Arcode", "รหัสลูกค้า", 140)
        AddColumn("Artitle", "คำนำหน้าชื่อ", 90)
        AddColumn("Arname", "ชื่อ", 280)
        AddColumn("Arnickname", "ชื่อเล่น", 110)
        AddColumn("Artel", "เบอร์โทร", 140)
        AddColumn("Aridcard", "เลขประจำตัวผู้เสียภาษี", 170)
    End Sub
End Class
