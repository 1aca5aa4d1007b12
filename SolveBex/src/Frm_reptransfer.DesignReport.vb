' Routes a click on the Design toolbar button to PrintData, passing the mode string "D".
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Frm_reptransfer
    Inherits System.Windows.Forms.Form


    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
End Class
