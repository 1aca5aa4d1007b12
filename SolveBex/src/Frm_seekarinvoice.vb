' Document picker for billing invoices (Arinvoicehead, dated Docday); callers: Frm_arinvoice.ShowArinvoice, Frm_arpay.CalcPayRefdoc:
' Frm_seekardeposit with another table; double-click returns the Docno in myFormParameterStrA.
Public Class Frm_seekarinvoice
    Inherits Frm_seekardeposit

    Public Sub New()
        MyBase.New()
        mTable = "Arinvoicehead"
        mDaysColumn = "Docday"
        Me.Name = "Frm_seekarinvoice"
        Me.Text = "ค้นหาใบวางบิล"
        Days.FieldName = "Docday"
        Totaldeposit.Name = "Totalall"
        Totaldeposit.FieldName = "Totalall"
        Totaldeposit.Caption = "ยอดวางบิล"
    End Sub
End Class
