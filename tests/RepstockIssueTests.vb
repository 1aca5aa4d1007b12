' The issue and transfer reports, which read the stock part's documents (Openhead/Opendetail,
' Transferhead/Transferdetail): their lines by item code.
Partial Public Class RepstockTests
    <Fact>
    Public Sub Issued_lines_by_item_are_reported()
        DetailsByItem(Of SolveBex.Frm_repopen)("Openhead", "Opendetail", "View_open", "RadioButton11")
    End Sub

    <Fact>
    Public Sub Transferred_lines_by_item_are_reported()
        DetailsByItem(Of SolveBex.Frm_reptransfer)("Transferhead", "Transferdetail", "View_transfer", "RadioButton2")
    End Sub
End Class
