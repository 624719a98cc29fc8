Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

End Class
