Partial Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

End Class
