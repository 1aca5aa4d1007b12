Imports M = SolveBex.myModule

' The stock screens open from their menu entries (Frm_main.stock.vb). Joins tests/Tests.vbproj
' with Frm_transfer and Frm_main.stock.vb (they wait for Frm_sntemparadd and Frm_barcodereadtrans).
Public Class StockMenuTests
    <Fact>
    Public Sub Stock_screens_open_from_their_menu_entries()
        Db.UseTestDatabase()
        M.myDatabasetype = 2
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        Ui.Answer()
        Dim main As New SolveBex.Frm_main
        ' The state a successful login leaves on the main window.
        Ui.Member(main, "DataStatus").Text = "C-Database Status : MySQL"
        For Each entry In {"mnuUpdatestock", "mnuStockprocess", "mnuCheckstocktotal"}
            Ui.Member(main, entry).RaiseClick()
        Next
        Ui.Invoke(main, "ToolsBtnOpen_Click", main, EventArgs.Empty)
        Ui.Invoke(main, "ToolsBtnTransfer_Click", main, EventArgs.Empty)
        Application.DoEvents()
        Dim opened = main.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"Frm_checkstocktotal", "Frm_open", "Frm_stockprocess", "Frm_transfer", "Frm_updatestock"}, opened)
        Assert.Empty(Ui.Messages)
        main.Dispose()
    End Sub
End Class
