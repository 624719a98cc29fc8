''' <summary>
''' Seeks a supplier in Apcode by name or by code; the chosen code goes back to the caller in
''' myFormParameterStrA.
''' </summary>
Public Class Frm_seekapcode
    Inherits Frm_seekcode

    Public Sub New()
        SetSeekTable("Frm_seekapcode", "ค้นหารหัสผู้จำหน่าย", "Apcode", "Apcode", "Apname")
        AddColumn("Apcode", "รหัสผู้จำหน่าย", 140)
        AddColumn("Aptitle", "คำนำหน้าชื่อ", 90)
        AddColumn("Apname", "ชื่อ", 280)
        AddColumn("Aptel", "เบอร์โทร", 140)
        AddColumn("Apcontactname1", "ชื่อผู้ติดต่อ1", 190)
    End Sub
End Class
