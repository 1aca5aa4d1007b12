Partial Class Frm_docno
    Inherits System.Windows.Forms.Form

End Class
