''' <summary>
''' Floor codes: one row per code in the Floorcode table (Floorcode, Floordes).
''' Frm_roomcode lists them in its floor box.
''' </summary>
Public Class Frm_floorcode
    Inherits Frm_codetable

    Public Sub New()
        SetCodeTable("Frm_floorcode", "Floorcode", "Floorcode", "Floordes", "Rep_floorcode.mrt", "รหัสชั้นห้องพัก")
    End Sub
End Class
