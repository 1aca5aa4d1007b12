Partial Class Frm_company
    Inherits System.Windows.Forms.Form

End Class
