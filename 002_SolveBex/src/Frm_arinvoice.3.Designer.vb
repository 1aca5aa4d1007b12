Partial Class Frm_arinvoice
    Inherits System.Windows.Forms.Form

End Class
