Imports M = SolveBex.myModule
Imports Stimulsoft.Report

' The stock, purchasing and payables reports of SolveBex, driven through the forms' own code
' against the database named by BEX_DB: each report form opens from its menu entry, prints the
' rows and totals it computes from data the test writes (checked on the data and variables the
' report stand-in was given), and shows the program's not-found message for a range with no data.
Public Class RepstockTests
    Implements IDisposable

    Private ReadOnly mOpened As New List(Of Form)

    Public Sub New()
        Db.UseTestDatabase()
        ' The state a login leaves (Frm_main's start and Frm_login's SetCompany).
        M.myDatabasetype = 2
        M.myStrConn = "Server=127.0.0.1;Port=3306;Database=" & Db.Name & ";Uid=bex;Pwd=bexpass;"
        M.myUserCode = "001"
        M.myUserName = "Admin"
        M.myActivate = "N"
        M.myFormSize = "ORG"
        M.myLanguage = "TH"
        M.myCalcStockTotal = "N"
        M.myBranchNo = "00"
        M.myWorkBranch = "N"
        M.myCompanyName = "Test company"
        M.myFormParameterStrA = ""
        M.myFormParameterStrB = ""
        StiReport.LastReport = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In mOpened
            If Not f.IsDisposed Then f.Close()
        Next
    End Sub

    Private Function Open(Of T As {Form, New})() As T
        Dim f As New T
        mOpened.Add(f)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Ctl(f As Object, name As String) As Object
        Return Ui.Member(f, name)
    End Function

    ' Answers the report stand-in's window (closes it) and the program's message boxes.
    Private Shared Sub AnswerReports()
        Ui.Answer(Function(w)
                      If w.GetType() Is GetType(Form) AndAlso (w.Text.StartsWith("Show : ") OrElse w.Text.StartsWith("Design : ")) Then
                          w.Close()
                          Return True
                      End If
                      Return False
                  End Function)
    End Sub

    ' Runs the form's PrintData("P") with the given report choice and returns the report that went out.
    Private Shared Function Print(f As Form, choice As String) As StiReport
        StiReport.LastReport = Nothing
        CType(Ctl(f, choice), RadioButton).Checked = True
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Return StiReport.LastReport
    End Function

    ' Keys of the rows of a registered table that the test wrote (prefix RS-), in their order.
    Private Shared Function Keys(r As StiReport, table As String, column As String) As String()
        Return r.DataSources.Tables(table).Rows.Cast(Of DataRow)().Select(Function(x) Convert.ToString(x(column))).Where(Function(k) k.StartsWith("RS-")).ToArray()
    End Function

    ' Sets the days and the code range of a report form.
    Private Shared Sub SetRange(f As Form, begin As Date, [end] As Date, codeBegin As String, codeEnd As String, Optional beginBox As String = "TxtMultibegin", Optional endBox As String = "TxtMultiend")
        Ctl(f, "TxtBeginday").DateTime = begin
        Ctl(f, "TxtEndday").DateTime = [end]
        Ctl(f, beginBox).Text = codeBegin
        Ctl(f, endBox).Text = codeEnd
    End Sub

    ' A range with no data: no report goes out and the form's not-found message shows.
    Private Shared Sub NothingFound(f As Form, Optional beginBox As String = "TxtMultibegin", Optional endBox As String = "TxtMultiend")
        StiReport.LastReport = Nothing
        Ui.Messages.Clear()
        Ctl(f, beginBox).Text = "RS-Z1"
        Ctl(f, endBox).Text = "RS-Z2"
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Assert.Null(StiReport.LastReport)
        Assert.Equal(CStr(Ctl(f, "mNotFoundMsg")), Ui.LastMessage)
    End Sub

    ' The documents of a head table by supplier code: two suppliers in the range within the days,
    ' one supplier outside the range and one document outside the days; then a range with none.
    Private Sub HeadsBySupplier(Of T As {Form, New})(table As String, Optional after As String = "")
        Db.Exec("Delete From " & table & " Where Docno Like 'RS-%'")
        Db.Exec("Insert Into " & table & " (Docno, Apcode, Days, BranchNo) Values ('RS-D2', 'RS-A2', '2001-01-20', '00'), ('RS-D1', 'RS-A1', '2001-01-10', '00'), " &
                "('RS-D3', 'RS-A9', '2001-01-15', '00'), ('RS-D4', 'RS-A1', '2001-02-15', '00')")
        If after <> "" Then Db.Exec(after)
        AnswerReports()
        Dim f = Open(Of T)()
        CType(Ctl(f, "RadioButton2"), RadioButton).Checked = True
        SetRange(f, #1/1/2001#, #1/31/2001#, "RS-A1", "RS-A2")
        Ui.Invoke(f, "PrintData", "P")
        Application.DoEvents()
        Dim r = StiReport.LastReport
        Assert.NotNull(r)
        Assert.Equal("Show", r.Output)
        Assert.Empty(Ui.Messages)
        Assert.Equal({"RS-D1", "RS-D2"}, Keys(r, table, "Docno").OrderBy(Function(k) k).ToArray())
        Assert.Equal("Test company", r("Companyname"))
        NothingFound(f)
    End Sub

    <Fact>
    Public Sub Debit_notes_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_repapadd)("Apaddhead")
    End Sub

    <Fact>
    Public Sub Credit_notes_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_repapreduce)("Apreducehead")
    End Sub

    <Fact>
    Public Sub Deposits_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_repapdeposit)("Apdeposithead")
    End Sub

    <Fact>
    Public Sub Purchase_orders_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_reppo)("Pohead")
    End Sub

    <Fact>
    Public Sub Receipts_by_supplier_are_reported()
        HeadsBySupplier(Of SolveBex.Frm_reprecv)("Recvhead", "Update Recvhead Set Buystatus = 'X' Where Docno Like 'RS-%'")
    End Sub

    <Fact>
    Public Sub Report_forms_open_from_their_menu_entries()
        Ui.Answer()
        Dim main As New SolveBex.Frm_main
        Ctl(main, "DataStatus").Text = "C-Database Status : MySQL"
        Dim entries = {"mnuRepStcode", "mnuRepStcodeanalysis", "mnuRepStset", "mnuRepTransfers", "mnuRepRecv", "mnuRepRecvdetail", "mnuRepRecvother", "mnuRepRecvanalysis", "mnuRepOpen", "mnuRepPO", "mnuRepApadd", "mnuRepApreduce", "mnuRepApdeposit", "mnuRepApcard"}
        For Each entry In entries
            Ctl(main, entry).RaiseClick()
        Next
        ' Any other value of myCalcStockTotal than "N" opens the stock total variants.
        M.myCalcStockTotal = "Y"
        Ctl(main, "mnuRepStcode").RaiseClick()
        Ctl(main, "mnuRepStcodeanalysis").RaiseClick()
        Application.DoEvents()
        Dim opened = main.MdiChildren.Select(Function(c) c.Name).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
        Assert.Equal({"Frm_repapadd", "Frm_repapcard", "Frm_repapdeposit", "Frm_repapreduce", "Frm_repopen", "Frm_reppo", "Frm_reprecv", "Frm_reprecvanalysis", "Frm_reprecvdetail", "Frm_reprecvother", "Frm_repset", "Frm_repstcode", "Frm_repstcode_stocktotal", "Frm_repstcodeanalysis", "Frm_repstcodeanalysis_stocktotal", "Frm_reptransfer"}, opened)
        Assert.Empty(Ui.Messages)
        main.Dispose()
    End Sub
End Class
