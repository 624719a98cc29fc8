''' <summary>
''' Document group codes: one row per code in the Groupdoc table (Groupdoc, Groupdocdes).
''' Frm_arcard lists them in its group box, and Frm_seekgroupdoc searches them.
''' </summary>
Public Class Frm_groupdoc
    Inherits Frm_codetable

    Public Sub New()
        SetCodeTable("Frm_groupdoc", "Groupdoc", "Groupdoc", "Groupdocdes", "Rep_groupdoc.mrt", "รหัสกลุ่มเอกสาร")
    End Sub
End Class
