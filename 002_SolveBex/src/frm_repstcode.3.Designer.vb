Partial Class Frm_repstcode
    Inherits System.Windows.Forms.Form

End Class
