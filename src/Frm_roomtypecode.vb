''' <summary>
''' Room type codes: one row per code in the Roomtypecode table (Roomtypecode, Roomtypedes).
''' Frm_roomcode lists them in its room type box.
''' </summary>
Public Class Frm_roomtypecode
    Inherits Frm_codetable

    Public Sub New()
        SetCodeTable("Frm_roomtypecode", "Roomtypecode", "Roomtypecode", "Roomtypedes", "Rep_roomtypecode.mrt", "รหัสประเภทห้องพัก")
    End Sub
End Class
