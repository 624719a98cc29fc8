''' <summary>
''' Building codes: one row per code in the Buildcode table (Buildcode, Builddes).
''' Frm_roomcode lists them in its building box.
''' </summary>
Public Class Frm_buildcode
    Inherits Frm_codetable

    Public Sub New()
        SetCodeTable("Frm_buildcode", "Buildcode", "Buildcode", "Builddes", "Rep_buildcode.mrt", "รหัสอาคาร")
    End Sub
End Class
