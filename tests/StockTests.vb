Imports M = SolveBex.myModule

' Issue documents (Frm_open with its lot and serial pickers), transfers (Frm_transfer), stock
' updates (Frm_updatestock), stock counts (Frm_checkstocktotal) and the stock day process
' (Frm_stockprocess), driven through the forms' own code against the database named by BEX_DB.
Public Class StockTests
    Implements IDisposable

    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.mySeekauto = "Y"
        M.myClearText = "Y"
        M.myRunDoc = "Y"
        M.myBranchNo = "00"
        M.myLocationcode = ""
        M.myLinkaccount = "0"
        M.myCalcStockTotal = "N"
        M.myStdayprocess = New Date(2025, 12, 31)
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        For Each t In {"Openhead", "Opendetail", "Openlotno", "OpenSN", "Transferhead", "Transferdetail"}
            Db.Exec("Delete From " & t & " Where Docno Like 'OP%' Or Docno Like 'TR%' Or Docno Like 'T-%'")
        Next
        For Each t In {"Stcard", "Stcoderemain", "Stocklocation", "Stocktotal", "Stcodecount", "Stcodemain"}
            Db.Exec("Delete From " & t & " Where Stcode Like 'T-%'")
        Next
        Db.Exec("Delete From Locationcode Where Locationcode Like 'T-%'")
        Db.Exec("Delete From Opencode Where Opencode Like 'T-%'")
        Db.Exec("Insert Into Locationcode (Locationcode, Locationdes) Values ('T-L1', 'Main store'), ('T-L2', 'Second store')")
        Db.Exec("Insert Into Opencode (Opencode, Opendes) Values ('T-OC', 'Used in the shop')")
        ' Three items: plain (N), by lot (F) and by serial (Y), each with 10 in T-L1 on the stock card.
        For Each it In {New String() {"T-N", "N"}, New String() {"T-F", "F"}, New String() {"T-S", "Y"}}
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stcount, Locationmain, Cuttype, Costtype, Stdcost, SNtype, Stminus, Stdayprocess) Values (@p0, @p1, 'PCS', 'T-L1', 'Y', '1', 10, @p2, 'Y', '2025-12-31')", it(0), "Item " & it(0), it(1))
            Db.Exec("Insert Into Stcodecount (Stcode, Stitem, Usecount, Stcut, PriceA) Values (@p0, 1, 'PCS', 1, 20)", it(0))
        Next
        Dim n = 1000
        AddIn("T-N", "", 10, n) : n += 1
        AddIn("T-F", "LOT1", 6, n) : n += 1
        AddIn("T-F", "LOT2", 4, n) : n += 1
        For Each sn In {"SN1", "SN2", "SN3"}
            AddIn("T-S", sn, 1, n) : n += 1
        Next
    End Sub

    ' A receipt line on the stock card: quan in at T-L1 for 10 each; a lot or serial number is its Inseries.
    Private Sub AddIn(stcode As String, series As String, quan As Decimal, item As Integer)
        Db.Exec("Insert Into Stcard (Stcarditem, Stcode, Locationcode, Days, Times, Srcdoc, Refdoc, Part, Inseries, SNstatus, Instock, Incost, Insumcost, Lotremain, Usercode) " &
                "Values (@p0, @p1, 'T-L1', '2026-01-01', '08:00', 'Frm_recvother', 'T-IN', 'T', @p2, @p3, @p4, 10, @p5, @p6, '001')",
                item, stcode, series, If(series = "", "N", "Y"), quan, quan * 10, If(series = "", 0, quan))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.CloseForms()
    End Sub

    ' The pickers an issue line opens: the lot window takes 3 of LOT1, the serial window ticks SN2.
    Private Function IssuePickers(w As Form) As Boolean
        If w.Name = "Frm_openlotnumber" Then
            Dim g = Ctl(w, "GridView")
            For i = 0 To g.RowCount - 1
                If g.GetRowCellValue(i, "Lotno") = "LOT1" Then
                    g.FocusedRowHandle = i
                    g.SetRowCellValue(i, "Lotquan", 3D)
                End If
            Next
            Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
            Return True
        End If
        If w.Name = "Frm_sntempopen" Then
            Ui.Invoke(w, "SeekStcardSN", "T-S")
            Dim g = Ctl(w, "GridView")
            For i = 0 To g.RowCount - 1
                If g.GetRowCellValue(i, "SN") = "SN2" Then g.SetRowCellValue(i, "Chktype", "Y")
            Next
            Ui.Invoke(w, "BtnOk_Click", Nothing, EventArgs.Empty)
            Return True
        End If
        Return False
    End Function

    ' An issue document with a plain line (2), a lot line and a serial line, saved through the form.
    Private Function NewIssue() As SolveBex.Frm_open
        Ui.Answer(AddressOf IssuePickers)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ctl(f, "TxtOpencode").Text = "T-OC"
        Ctl(f, "TxtDocno").Text = "T-NEW"
        For Each it In {"T-N", "T-F", "T-S"}
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
            Ui.Invoke(f, "ShowStcode", it, If(it = "T-N", 2D, 0D))
            If it <> "T-N" Then Ui.Invoke(f, "RpSN_ButtonClick", Nothing, Nothing)
        Next
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    <Fact>
    Public Sub Issue_document_with_lines_lots_and_serials_moves_stock()
        Dim f = NewIssue()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Assert.False(String.IsNullOrEmpty(docno), String.Join(" | ", Ui.Messages))
        Assert.Equal(3L, Db.Scalar("Select Count(*) From Opendetail Where Docno=@p0", docno))
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotquan From Openlotno Where Docno=@p0 And Lotno='LOT1'", docno)))
        Assert.Equal("SN2", Db.Scalar("Select SN From OpenSN Where Docno=@p0", docno))
        Assert.Equal(2D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Stcode='T-N'", docno)))
        Assert.Equal(3D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Stcode='T-F'", docno)))
        Assert.Equal(3D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal("N", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-S' And Inseries='SN2' And Instock>0"))
    End Sub
    <Fact>
    Public Sub Issue_document_is_found_through_the_seek_form()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seekopen" Then Return False
                      Ctl(w, "RadioButton4").Checked = True
                      Ctl(w, "TxtSeek").Text = docno
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal(docno, Ctl(f, "TxtDocno").Text)
        Assert.Equal("T-OC", Ctl(f, "TxtOpencode").Text)
        Assert.Equal("T-N", Ctl(f, "GridView").GetRowCellValue(0, "Stcode"))
    End Sub

    <Fact>
    Public Sub Issue_document_is_edited()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Ui.Answer(AddressOf IssuePickers)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "ShowOpen", docno)
        Ctl(f, "TxtComments").Text = "edited"
        Dim g = Ctl(f, "GridView")
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue("Quan", 4D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Openhead Where Docno=@p0", docno))
        Assert.Equal(4D, CDec(Db.Scalar("Select Quan From Opendetail Where Docno=@p0 And Stcode='T-N'", docno)))
        Assert.Equal(4D, CDec(Db.Scalar("Select Sum(Outstock) From Stcard Where Refdoc=@p0 And Stcode='T-N'", docno)))
    End Sub

    <Fact>
    Public Sub Issue_document_is_cancelled_and_gives_its_stock_back()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "ShowOpen", docno)
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Openhead Where Docno=@p0", docno))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Opendetail Where Docno=@p0", docno))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc=@p0", docno))
        Assert.Equal(6D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal("Y", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0"))
        Assert.Equal("Y", Db.Scalar("Select SNstatus From Stcard Where Stcode='T-S' And Inseries='SN2' And Instock>0"))
    End Sub

    <Fact>
    Public Sub Issue_document_is_printed()
        NewIssue().Close()
        Dim docno = CStr(Db.Scalar("Select Docno From Openhead Where Opencode='T-OC'"))
        Dim shown As String = Nothing
        Ui.Answer(Function(w)
                      If w.Name = "Frm_open" OrElse w.GetType().Name = "MessageBoxForm" Then Return False
                      shown = Texts(w)
                      w.Close()
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_open)()
        Ui.Invoke(f, "ShowOpen", docno)
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Assert.Empty(Ui.Messages)
        Assert.NotNull(shown)
        Assert.Contains("Item T-F", shown)
    End Sub

    <Fact>
    Public Sub Issue_document_without_lines_is_refused()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_open)()
        Ctl(f, "TxtOpencode").Text = "T-OC"
        Ctl(f, "TxtDocno").Text = "T-EMPTY"
        Ui.Invoke(f, "SaveData")
        Assert.Equal(CStr(Ui.Member(f, "mWarningMsg2")), Ui.LastMessage)
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Openhead Where Opencode='T-OC'"))
    End Sub

    <Fact>
    Public Sub Stock_figures_are_updated_for_a_range_of_items()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_updatestock)()
        Ctl(f, "ComboLocationSeek").Text = "T-L1 = Main store"
        Ctl(f, "TxtStfirst").Text = "T-A"
        Ctl(f, "TxtStend").Text = "T-Z"
        Ui.Invoke(f, "FindSTData")
        Dim g = Ctl(f, "GridView")
        Assert.Equal(1, CInt(g.RowCount))
        Assert.Equal("T-N", Convert.ToString(g.GetRowCellValue(0, "Stcode")))
        Assert.Equal(10D, CDec(g.GetRowCellValue(0, "Remain")))
        g.FocusedRowHandle = 0
        g.SetFocusedRowCellValue("Updatestock", 7D)
        Ui.Invoke(f, "SaveData")
        Assert.Equal(7D, CDec(Db.Scalar("Select Sum(Instock-Outstock) From Stcard Where Stcode='T-N' And Locationcode='T-L1'")))
    End Sub

    <Fact>
    Public Sub Stock_totals_are_checked_against_the_stock_card_and_the_differences_loaded()
        Db.Exec("Insert Into Stocktotal (Stcode, Totalquan, Cost, Sumcost) Values ('T-N', 4, 10, 40)")
        Db.Exec("Insert Into Stocklocation (Stcode, Locationcode, Quan) Values ('T-N', 'T-L1', 4)")
        Ui.Answer()
        Ui.NoLanguageFile("Frm_checkstocktotal")
        Dim f = Open(Of SolveBex.Frm_checkstocktotal)()
        Assert.Equal("2 = ใช้ จำนวนรวม", Ctl(f, "RpAdjusttype").Items(1))
        Ctl(f, "TxtMultibegin").Text = "T-N"
        Ctl(f, "TxtMultiend").Text = "T-N"
        Ui.Invoke(f, "BtnLoad_Click", Nothing, EventArgs.Empty)
        Dim g = Ctl(f, "GridView")
        Assert.True(g.RowCount >= 1, String.Join(" | ", Ui.Messages))
        Assert.Equal(10D, CDec(g.GetRowCellValue(0, "Totalcard")))
        Ui.Invoke(f, "SaveData")
        Assert.Equal(10D, CDec(Db.Scalar("Select Totalquan From Stocktotal Where Stcode='T-N'")))
        Assert.Equal(100D, CDec(Db.Scalar("Select Sumcost From Stocktotal Where Stcode='T-N'")))
    End Sub

    <Fact>
    Public Sub Stock_day_process_runs_up_to_a_date()
        Ui.Answer()
        Dim f = Open(Of SolveBex.Frm_stockprocess)()
        Ctl(f, "TxtProcesstoday").DateTime = New Date(2026, 2, 1)
        Ui.Invoke(f, "BtnCalc_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Process Complete !", Ui.LastMessage)
        Assert.Equal(10D, CDec(Db.Scalar("Select Sum(Stremain) From Stcoderemain Where Stcode='T-N'")))
        Assert.Equal(New Date(2026, 2, 1), CDate(Db.Scalar("Select Stdayprocess From Company Where BranchNo='00'")))
    End Sub

    ' The item picker a transfer line opens (Frm_seekstcard): the item found by its code, then 2 of
    ' T-N from T-L1, serials SN1 and SN3, or 2 of LOT1 as the new lot T-LOTB; all go to T-L2.
    Private Function TransferPicker(w As Form) As Boolean
        If w.Name <> "Frm_seekstcard" Then Return False
        Dim code = mPick
        Ctl(w, "RadioButton2").Checked = True
        Ctl(w, "TxtSeek").Text = code
        Ui.Invoke(w, "SeekData")
        Select Case code
            Case "T-N"
                Ctl(w, "TxtQuan").Value = 2D
            Case "T-S"
                Dim g = Ctl(w, "GridViewSN")
                For i = 0 To g.RowCount - 1
                    If {"SN1", "SN3"}.Contains(CStr(g.GetRowCellValue(i, "Inseries"))) Then g.SetRowCellValue(i, "Chkconf", "Y")
                Next
            Case "T-F"
                Dim g = Ctl(w, "GridViewLot")
                For i = 0 To g.RowCount - 1
                    If CStr(g.GetRowCellValue(i, "Inseries")) = "LOT1" Then g.FocusedRowHandle = i
                Next
                Ctl(w, "TxtBarcode").Text = "T-LOTB"
                Ctl(w, "TxtQuan").Value = 2D
        End Select
        Dim combo = CType(Ctl(w, "ComboLocationmain"), ComboBox)
        combo.SelectedIndex = combo.Items.IndexOf("T-L2 = Second store")
        Ui.Invoke(w, "SaveData", code)
        Return True
    End Function
    Private mPick As String

    ' A transfer T-TR1 from T-L1 to T-L2 with a plain line, two serials and a lot, saved through the form.
    Private Function NewTransfer() As SolveBex.Frm_transfer
        Ui.Answer(AddressOf TransferPicker)
        Dim f = Open(Of SolveBex.Frm_transfer)()
        Ctl(f, "TxtDocno").Text = "T-TR1"
        Ctl(f, "TxtComments").Text = "to the second store"
        For Each it In {"T-N", "T-S", "T-F"}
            mPick = it
            Ui.Invoke(f, "BtnAddItem_Click", Nothing, EventArgs.Empty)
        Next
        Ui.Invoke(f, "SaveData")
        Return f
    End Function

    Private Shared Function Stock(stcode As String, location As String) As Decimal
        Return CDec(Db.Scalar("Select Coalesce(Sum(Instock-Outstock),0) From Stcard Where Stcode=@p0 And Locationcode=@p1", stcode, location))
    End Function

    <Fact>
    Public Sub Transfer_between_two_locations_with_lots_and_serials_moves_stock()
        Dim f = NewTransfer()
        Assert.Equal({CStr(Ui.Member(f, "mAddMsg"))}, Ui.Messages.ToArray())
        Assert.Equal(1L, Db.Scalar("Select Count(*) From Transferhead Where Docno='T-TR1'"))
        Assert.Equal(4L, Db.Scalar("Select Count(*) From Transferdetail Where Docno='T-TR1'"))
        ' Out of T-L1, into T-L2.
        Assert.Equal(8D, Stock("T-N", "T-L1"))
        Assert.Equal(2D, Stock("T-N", "T-L2"))
        Assert.Equal(1D, Stock("T-S", "T-L1"))
        Assert.Equal(2D, Stock("T-S", "T-L2"))
        Assert.Equal(8D, Stock("T-F", "T-L1"))
        Assert.Equal(2D, Stock("T-F", "T-L2"))
        ' The serials are in stock at T-L2 only; the lot keeps 4 at T-L1 and T-LOTB holds 2 at T-L2.
        Assert.Equal("SN1,SN3", CStr(Db.Scalar("Select Group_concat(Inseries Order By Inseries) From Stcard Where Stcode='T-S' And SNstatus='Y' And Locationcode='T-L2'")))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Stcode='T-S' And SNstatus='Y' And Locationcode='T-L1' And Inseries In ('SN1','SN3')"))
        Assert.Equal(4D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal(2D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='T-LOTB' And Locationcode='T-L2'")))
    End Sub

    <Fact>
    Public Sub Transfer_is_found_edited_printed_and_cancelled()
        NewTransfer().Close()
        ' Found through Frm_seektransfer by its number.
        Ui.Answer(Function(w)
                      If w.Name <> "Frm_seektransfer" Then Return False
                      Ctl(w, "RadioButton4").Checked = True
                      Ctl(w, "TxtSeek").Text = "T-TR1"
                      Ui.Invoke(w, "SeekData")
                      Ui.Invoke(w, "GridView_DoubleClick", Nothing, EventArgs.Empty)
                      Return True
                  End Function)
        Dim f = Open(Of SolveBex.Frm_transfer)()
        Ui.Invoke(f, "BtnSeek_Click", Nothing, EventArgs.Empty)
        Assert.Equal("T-TR1", Ctl(f, "TxtDocno").Text)
        Assert.Equal("to the second store", Ctl(f, "TxtComments").Text)
        Dim g = Ctl(f, "GridView")
        Assert.Equal(4, CInt(g.RowCount))
        ' Edited: 3 of T-N instead of 2.
        Ctl(f, "TxtComments").Text = "edited"
        For i = 0 To g.RowCount - 1
            If CStr(g.GetRowCellValue(i, "Stcode")) = "T-N" Then
                g.FocusedRowHandle = i
                g.SetFocusedRowCellValue("Quan", 3D)
            End If
        Next
        Ui.Invoke(f, "SaveData")
        Assert.Equal("edited", Db.Scalar("Select Comments From Transferhead Where Docno='T-TR1'"))
        Assert.Equal(3D, CDec(Db.Scalar("Select Quan From Transferdetail Where Docno='T-TR1' And Stcode='T-N'")))
        Assert.Equal(7D, Stock("T-N", "T-L1"))
        Assert.Equal(3D, Stock("T-N", "T-L2"))
        Assert.Equal(2D, Stock("T-S", "T-L2"))
        Assert.Equal(2D, Stock("T-F", "T-L2"))
        ' Printed: the transfer's lines go to its report.
        Ui.Answer()
        Ui.Invoke(f, "ShowTransfer", "T-TR1")
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Assert.Empty(Ui.Messages)
        Dim report = Stimulsoft.Report.StiReport.LastReport
        Assert.Contains("Rep_transfer", report.ReportFile)
        Assert.Equal(4, report.DataSources.Tables("View_transfer").Rows.Count)
        ' Cancelled: the document and its stock moves are gone, the stock is back in T-L1.
        Ui.Invoke(f, "DeleteData")
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Transferhead Where Docno='T-TR1'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Transferdetail Where Docno='T-TR1'"))
        Assert.Equal(0L, Db.Scalar("Select Count(*) From Stcard Where Refdoc='T-TR1'"))
        Assert.Equal(10D, Stock("T-N", "T-L1"))
        Assert.Equal(3D, Stock("T-S", "T-L1"))
        Assert.Equal(6D, CDec(Db.Scalar("Select Lotremain From Stcard Where Stcode='T-F' And Inseries='LOT1' And Instock>0")))
        Assert.Equal(3L, Db.Scalar("Select Count(*) From Stcard Where Stcode='T-S' And SNstatus='Y' And Locationcode='T-L1'"))
    End Sub

    ' All the text a window shows (its controls and the cells of its grids).
    Private Shared Function Texts(w As Control) As String
        Dim s = w.Text & vbLf
        For Each c As Control In w.Controls
            s &= Texts(c)
        Next
        Dim g = TryCast(w, DataGridView)
        If g IsNot Nothing Then
            For Each r As DataGridViewRow In g.Rows
                For Each cell As DataGridViewCell In r.Cells
                    s &= Convert.ToString(cell.Value) & vbLf
                Next
            Next
        End If
        Return s
    End Function
End Class
