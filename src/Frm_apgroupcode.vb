''' <summary>
''' Supplier group codes: one row per code in the Apgroupcode table (Apgroupcode, Apgroupdes).
''' Frm_apcode lists them in its group box.
''' </summary>
Public Class Frm_apgroupcode
    Inherits Frm_codetable

    Public Sub New()
        SetCodeTable("Frm_apgroupcode", "Apgroupcode", "Apgroupcode", "Apgroupdes", "Rep_apgroupcode.mrt", "รหัสกลุ่มผู้จำหน่าย")
    End Sub
End Class
