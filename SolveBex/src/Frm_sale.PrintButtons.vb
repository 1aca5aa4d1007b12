' Sends the form's print and design toolbar clicks to one shared PrintData routine, with a
' one-letter code telling the two apart.
Imports Stimulsoft.Report
Imports System.Data.OleDb
Imports Stimulsoft.Report.Dictionary
Imports System.Management
Imports System.IO.Ports
Imports System.IO.Ports.SerialPort
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports Stimulsoft.Report.Components

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' The print button passes "P" to PrintData.
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' The design button passes "D"; this letter is the only difference from the print handler.
        PrintData("D")
    End Sub
End Class
