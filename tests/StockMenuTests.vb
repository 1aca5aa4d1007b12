' The stock screens open from their menu entries (Frm_main.stock.vb) in the running program.
Public Class StockMenuTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms()
    End Sub

    <Fact>
    Public Sub Stock_screens_open_from_their_menu_entries()
        Dim main = Start.SolveBex()
        Ui.Answer()
        For Each entry In {"mnuUpdatestock", "mnuStockprocess", "mnuCheckstocktotal"}
            Ui.Member(main, entry).RaiseClick()
        Next
        ' The tool buttons of the main window, as their Click does.
        Ui.Invoke(main, "ToolsBtnOpen_Click", main, EventArgs.Empty)
        Ui.Invoke(main, "ToolsBtnTransfer_Click", main, EventArgs.Empty)
        Application.DoEvents()
        Dim opened = main.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n).ToArray()
        Assert.Equal({"Frm_checkstocktotal", "Frm_open", "Frm_stockprocess", "Frm_transfer", "Frm_updatestock"}, opened)
        Assert.Empty(Ui.Messages)
    End Sub
End Class
