Imports ObdaBex.myModule
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ' Recivemoney opens the payment forms; its body is in Frm_main.payment.vb.
    Partial Private Sub Recivemoney()
    End Sub
End Class
