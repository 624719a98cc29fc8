''' <summary>
''' Tenant group codes: one row per code in the Argroupcode table (Argroupcode, Argroupdes).
''' Frm_arcode lists them in its group box.
''' </summary>
Public Class Frm_argroupcode
    Inherits Frm_codetable

    Public Sub New()
        SetCodeTable("Frm_argroupcode", "Argroupcode", "Argroupcode", "Argroupdes", "Rep_argroupcode.mrt", "รหัสกลุ่มลูกค้า")
    End Sub
End Class
