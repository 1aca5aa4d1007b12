Partial Class Frm_aradd
    Inherits System.Windows.Forms.Form

End Class
