''' <summary>
''' Seeks a user (employee) in Personcode by name or by code; the chosen code goes back to the
''' caller in myFormParameterStrA.
''' </summary>
Public Class Frm_seekpersoncode
    Inherits Frm_seekcode

    Public Sub New()
        SetSeekTable("Frm_seekpersoncode", "ค้นหารหัสพนักงาน", "Personcode", "Personcode", "Personname")
        AddColumn("Personcode", "รหัสพนักงาน", 140)
        AddColumn("Persontitle", "คำนำหน้าชื่อ", 90)
        AddColumn("Personname", "ชื่อ", 260)
        AddColumn("Personnickname", "ชื่อเล่น", 110)
        AddColumn("Depart", "แผนก", 130)
        AddColumn("Positions", "ตำแหน่ง", 130)
        AddColumn("Persontel", "เบอร์โทร", 140)
    End Sub
End Class
