Partial Class Frm_stcode
    Inherits System.Windows.Forms.Form

End Class
