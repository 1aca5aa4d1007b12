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
            Db.Exec("Insert Into Stcodemain (Stcode, Stdes, Stcount, Locationmain, Cuttype, Costtype, Stdcost, SNtype, Stminus) Values (@p0, @p1, 'PCS', 'T-L1', 'Y', '1', 10, @p2, 'Y')", it(0), "Item " & it(0), it(1))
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
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    Private Function Open(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Object, name As String) As Object
        Return Ui.Member(f, name)
    End Function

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
End Class
