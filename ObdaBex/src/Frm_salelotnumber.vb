' The till's lot dialog (a lot item, SNtype "F", scanned or its lot button pressed): lists the
' item's lots in stock (Stcard lines with Lotremain), the user sets how many of each are sold.
' The callers (Frm_main ShowStBarcode, BtnLotno) set TxtStcode, TxtStdes, LbArcode, LbPricetype,
' TxtItem (the sale line) and LbChkMode ("Add"/"Edit"), and read back: myFormParameterStrA the
' quantity, or "CANCEL-ADD"/"CANCEL-EDIT" when nothing was taken; B Sumprice, C Sumcost,
' D Reduceitemmoney, E Amount. myDsLotno table "Salelotno" then holds this line's lots only, as
' UpdateData writes every row of it. Modeled on SolveBex's Frm_salelotnumber.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are disposed only when disposing is True, which is the call through
        ' Dispose rather than the finalizer. The base form then releases its own resources.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid columns are looked up by name elsewhere. CellValueChanged switches on a column's Name,
    ''' and CalcTotal reads each column's footer SummaryItem, so renaming a column breaks those
    ''' paths.
    ''' </summary>
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Lotno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbChkStcode As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbChkQuan As System.Windows.Forms.Label
    Friend WithEvents Item As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtItem As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtQuan As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtStcode As System.Windows.Forms.TextBox
    Friend WithEvents Lotquan As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtStdes As System.Windows.Forms.TextBox
    Friend WithEvents LbStdes As System.Windows.Forms.Label
    Friend WithEvents RpSN As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Lotlocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpLotlocation As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents LbRefdoc As System.Windows.Forms.Label
    Friend WithEvents LbSrcdoc As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtLotno As System.Windows.Forms.TextBox
    Friend WithEvents LbBarcode As System.Windows.Forms.Label
    Friend WithEvents Lotcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotsumcost As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotreducemoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotamount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Lotremain As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpLotreducemoney As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtTotallotamount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtTotallotlotreducemoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotallotlotreducemoney As System.Windows.Forms.Label
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemCalcEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents Lotprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents RepositoryItemCalcEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtTotallotprice As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbTotallotprice As System.Windows.Forms.Label
    Friend WithEvents LbPricetype As System.Windows.Forms.Label
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents Lotsumprice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents TxtTotallotsumcost As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbChkMode As System.Windows.Forms.Label

    ''' <summary>
    ''' False while this code writes grid cells itself, during loading in ShowLotno and
    ''' recalculating in Calcamount. CellValueChanged then ignores those writes instead of
    ''' re-entering Calcamount for every SetRowCellValue.
    ''' </summary>
    Private mChkLoop As Boolean = False
    ''' <summary>
    ''' Default message texts. Load swaps them for English ones whenever myLanguage is not "TH".
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private mWarningMsg1 As String = "ไม่มีการป้อน Lot Number โปรดตรวจสอบ !"
    Private mWarningMsg3 As String = "ต้องการล้างข้อมูล Lotno เพื่อเลือกใหม่หรือไม่ ?"
    Private mWarningMsg4 As String = "จำนวนสินค้า Lotno นี้ไม่พอ โปรดตรวจสอบ !"
    Private mNotFoundMsg As String = "ไม่พบข้อมูล โปรดตรวจสอบ !"
    ''' <summary>
    ''' Holds the table bound to the grid. Each ShowLotno replaces it, so unconfirmed grid entries
    ''' are lost on reload, while myDsLotno keeps the last lots confirmed with OK.
    ''' </summary>
    Private ds As DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Frm_salelotnumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same checks as pressing OK. F9 closes the form and leaves the cancel value
        ' set in Load.
        If e.KeyCode = Keys.F2 Then 'save
            BtnOk.PerformClick()
        ElseIf e.KeyCode = Keys.F9 Then 'exit
            Me.Close()
        End If
    End Sub

    Private Sub Frm_salelotnumber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If myLanguage <> "TH" Then
            mErrorMsg = "Error : "
            mWarningMsg1 = "No Lot Number quantity, please check !"
            mWarningMsg3 = "Clear the chosen lots and choose again ?"
            mWarningMsg4 = "Not enough of this lot, please check !"
            mNotFoundMsg = "Not found, please check !"
            LbChkStcode.Text = "Item code : "
            LbStdes.Text = "Description : "
            LbChkQuan.Text = "Quantity : "
            LbTotallotprice.Text = "Total : "
            LbTotallotlotreducemoney.Text = "Discount : "
            Label1.Text = "Amount : "
            BtnOk.Text = "OK"
            BtnExit.Text = "Cancel"
        End If
        ' Closing without OK cancels the line.
        myFormParameterStrA = "CANCEL-" & UCase(LbChkMode.Text)
        ' The totals start at zero, so a cancelled dialog hands back no amounts. Only BtnOk
        ' overwrites all five values.
        myFormParameterStrB = 0
        myFormParameterStrC = 0
        myFormParameterStrD = 0
        myFormParameterStrE = 0
        ' The table is created only once and then reused, so lots confirmed earlier survive
        ' between openings. Edit mode reads them back in ShowLotno.
        If myDsLotno Is Nothing Then
            myDsLotno = New DataSet
        End If
        If myDsLotno.Tables("Salelotno") Is Nothing Then
            With myDsLotno.Tables.Add("Salelotno").Columns
                .Add("Item", GetType(Integer))
                .Add("Stcode", GetType(String))
                .Add("Lotno", GetType(String))
                .Add("Lotlocation", GetType(String))
                .Add("Lotquan", GetType(Decimal))
                .Add("Lotprice", GetType(Decimal))
                .Add("Lotsumprice", GetType(Decimal))
                .Add("Lotcost", GetType(Decimal))
                .Add("Lotsumcost", GetType(Decimal))
                .Add("Lotreducemoney", GetType(Decimal))
                .Add("Lotamount", GetType(Decimal))
            End With
        End If
        ' An empty filter makes the Like pattern "%%", which matches every lot number.
        TxtLotno.Text = ""
        ShowLotno()
    End Sub

    ' Lots of the item still in stock, priced at the customer's price level (L = the customer's
    ' last price of the item, else price A). In Edit mode the lots this line took come back with
    ' their quantities, and their Lotremain counts them again.
    Private Sub ShowLotno()
        Dim mSql As String
        Dim mPrice, mPriceA As Decimal
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select
        ' Cell changes made while the grid is rebuilt must not trigger Calcamount. mChkLoop is set
        ' back to True at the end, even when loading fails.
        mChkLoop = False
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' The (Instock*0) and (Incost*0) expressions give the result set numeric columns for
            ' quantity, price, sums, discount and amount. The filled table therefore already has
            ' every column the grid edits, starting at zero for rows with a stored stock value.
            mSql = "Select Stcarditem As Item, Stcode, Days, Times, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
            mSql = mSql & " (Instock*0) As Lotprice, (Instock*0) As Lotsumprice, (Instock*0) As Lotreducemoney, (Instock*0) As Lotamount, Incost As Lotcost, (Incost*0) As Lotsumcost "
            mSql = mSql & " From Stcard Where Stcode = " & LotParamName("Stcode") & " And Lotremain > " & LotParamName("Lotremain") & " And SNstatus ='Y' "
            mSql = mSql & " And Inseries Like " & LotParamName("Lotno") & " "
            ' Lots come out in ascending Days, then Times, then Inseries order.
            mSql = mSql & " Order by Days, Times, Inseries "
            ' In Edit mode a lot this line emptied is listed too.
            Dim mMinremain As Integer = 0
            If LbChkMode.Text = "Edit" Then mMinremain = -1
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' OleDb binds these three values by position, so the calls keep the placeholder order:
            ' Stcode, Lotremain, then Lotno. The filter text is wrapped in % so it matches
            ' anywhere in the lot number.
            AddLotParam(myAdapter.SelectCommand, "Stcode", TxtStcode.Text)
            AddLotParam(myAdapter.SelectCommand, "Lotremain", mMinremain)
            AddLotParam(myAdapter.SelectCommand, "Lotno", "%" & TxtLotno.Text & "%")
            ds = New DataSet
            myAdapter.Fill(ds, "Salelotno")

            mSql = "Select * From View_stcode Where Stcode = " & LotParamName("Stcode") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                AddLotParam(myCmd, "Stcode", TxtStcode.Text)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. If the item is missing from View_stcode, mPrice
            ' stays 0, as it also does for any price type other than A to E or L.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If LbPricetype.Text = "A" Then mPrice = mySqldr!PriceA
                If LbPricetype.Text = "B" Then mPrice = mySqldr!PriceB
                If LbPricetype.Text = "C" Then mPrice = mySqldr!PriceC
                If LbPricetype.Text = "D" Then mPrice = mySqldr!PriceD
                If LbPricetype.Text = "E" Then mPrice = mySqldr!PriceE
                mPriceA = mySqldr!PriceA
            End If
            mySqldr.Close()
            ' Type L starts from price A and takes the Price of the customer's newest sale of the
            ' item when one exists. With an empty customer code, price A is kept.
            If LbPricetype.Text = "L" Then
                mPrice = mPriceA
                If Trim(LbArcode.Text).Length > 0 Then
                    ' Sorting by Days and Times descending puts the latest sale first, and that is
                    ' the only row read. Parameters are added Arcode then Stcode to match the
                    ' placeholders for OleDb.
                    mSql = "Select * From View_sale Where Arcode = " & LotParamName("Arcode") & " And Stcode = " & LotParamName("Stcode") & " Order By Days DESC, Times DESC "
                    With myCmd
                        .CommandText = mSql
                        .Parameters.Clear()
                        AddLotParam(myCmd, "Arcode", LbArcode.Text)
                        AddLotParam(myCmd, "Stcode", TxtStcode.Text)
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then mPrice = mySqldr!Price
                    mySqldr.Close()
                End If
            End If
            ' The connection is closed before the loop, which works only on the in-memory tables.
            myConn.Close()

            ' Every lot row gets the same unit price.
            For Each mRow As DataRow In ds.Tables("Salelotno").Rows
                mRow("Lotprice") = mPrice
                If LbChkMode.Text = "Edit" Then
                    For Each mLot As DataRow In myDsLotno.Tables("Salelotno").Rows
                        ' Example: stock shows Lotremain 3 and this line already took 2 with
                        ' discount 1. The row then shows Lotremain 5 and Lotquan 2 and keeps the
                        ' discount of 1.
                        If mLot("Item") = TxtItem.Value And mLot("Lotno") = mRow("Lotno") Then
                            mRow("Lotremain") = mRow("Lotremain") + mLot("Lotquan")
                            mRow("Lotquan") = mLot("Lotquan")
                            mRow("Lotreducemoney") = mLot("Lotreducemoney")
                        End If
                    Next
                End If
                ' Example at price 10: quantity 2 and discount 1 give Lotsumprice 20 and Lotamount
                ' 19. These sums are not rounded, unlike those in Calcamount.
                mRow("Lotsumprice") = mRow("Lotprice") * mRow("Lotquan")
                mRow("Lotsumcost") = mRow("Lotcost") * mRow("Lotquan")
                mRow("Lotamount") = mRow("Lotsumprice") - mRow("Lotreducemoney")
            Next
            ' Binding the new table replaces whatever the grid showed. The footer totals and the
            ' total boxes are then refreshed.
            GridControl.DataSource = ds.Tables("Salelotno")
            CalcTotal()
        Catch ex As Exception
            ' Any failure in opening or reading is shown with the not-found text placed ahead of
            ' the error text.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
        mChkLoop = True
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' Writes made by ShowLotno and Calcamount are skipped. Only edits to quantity, price or
        ' discount recompute the line.
        If mChkLoop = False Then Exit Sub
        Select Case e.Column.Name
            Case "Lotquan", "Lotprice", "Lotreducemoney" : Calcamount(e.RowHandle)
        End Select
    End Sub

    ' One lot line: no more than its Lotremain; sums and amount (price x quantity less discount).
    Private Sub Calcamount(ByVal mRow As Integer)
        Dim mQuan, mPrice, mCost, mReduce As Decimal
        ' Blocks CellValueChanged while the SetRowCellValue calls below run. Otherwise each write
        ' would call this method again.
        mChkLoop = False
        Try
            mQuan = GridView.GetRowCellValue(mRow, "Lotquan")
            ' Example: with Lotremain 4, entering 5 shows the warning and sets the quantity back
            ' to 0 before the sums are worked out.
            If mQuan > GridView.GetRowCellValue(mRow, "Lotremain") Then
                MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mQuan = 0
                GridView.SetRowCellValue(mRow, GridView.Columns("Lotquan"), 0)
            End If
            mPrice = GridView.GetRowCellValue(mRow, "Lotprice")
            mCost = GridView.GetRowCellValue(mRow, "Lotcost")
            ' An empty discount cell counts as 0, since mReduce keeps its default value.
            If Not IsDBNull(GridView.GetRowCellValue(mRow, "Lotreducemoney")) Then mReduce = GridView.GetRowCellValue(mRow, "Lotreducemoney")
            ' Math.Round on a Decimal rounds a midpoint to the even digit, so 2.125 becomes 2.12.
            GridView.SetRowCellValue(mRow, GridView.Columns("Lotsumprice"), Math.Round(mPrice * mQuan, 2))
            GridView.SetRowCellValue(mRow, GridView.Columns("Lotsumcost"), Math.Round(mCost * mQuan, 2))
            GridView.SetRowCellValue(mRow, GridView.Columns("Lotamount"), Math.Round(mPrice * mQuan - mReduce, 2))
            CalcTotal()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub CalcTotal()
        ' Footer summaries are recomputed first, so the SummaryValue reads below include the last
        ' cell written. TxtQuan gets the summed quantity that BtnOk checks and hands back.
        GridView.UpdateTotalSummary()
        TxtQuan.Value = CDec(Lotquan.SummaryItem.SummaryValue)
        TxtTotallotprice.Value = CDec(Lotsumprice.SummaryItem.SummaryValue)
        TxtTotallotsumcost.Value = CDec(Lotsumcost.SummaryItem.SummaryValue)
        TxtTotallotamount.Value = CDec(Lotamount.SummaryItem.SummaryValue)
        TxtTotallotlotreducemoney.Value = CDec(Lotreducemoney.SummaryItem.SummaryValue)
    End Sub

    ' The chosen lots (quantity above 0) become myDsLotno's rows for this line.
    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
        ' CloseEditor commits a cell still being typed before the totals are read. This raises
        ' CellValueChanged and so runs Calcamount.
        GridView.CloseEditor()
        CalcTotal()
        ' A zero total means no lot was chosen. The dialog stays open and myDsLotno is left as it
        ' was.
        If TxtQuan.Value <= 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Every row of the shared table is dropped before the chosen lots are written, so lots
        ' with quantity 0 leave no row.
        myDsLotno.Tables("Salelotno").Rows.Clear()
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetRowCellValue(i, "Lotquan") > 0 Then
                Dim ndr As DataRow = myDsLotno.Tables("Salelotno").NewRow
                ndr("Item") = TxtItem.Value
                ndr("Stcode") = TxtStcode.Text
                ndr("Lotno") = GridView.GetRowCellValue(i, "Lotno")
                ndr("Lotlocation") = GridView.GetRowCellValue(i, "Lotlocation")
                ndr("Lotquan") = GridView.GetRowCellValue(i, "Lotquan")
                ndr("Lotprice") = GridView.GetRowCellValue(i, "Lotprice")
                ndr("Lotsumprice") = GridView.GetRowCellValue(i, "Lotsumprice")
                ndr("Lotcost") = GridView.GetRowCellValue(i, "Lotcost")
                ndr("Lotsumcost") = GridView.GetRowCellValue(i, "Lotsumcost")
                ndr("Lotreducemoney") = GridView.GetRowCellValue(i, "Lotreducemoney")
                ndr("Lotamount") = GridView.GetRowCellValue(i, "Lotamount")
                myDsLotno.Tables("Salelotno").Rows.Add(ndr)
            End If
        Next
        ' These values replace the cancel value set in Load, and the form closes right after so
        ' the caller reads them.
        myFormParameterStrA = TxtQuan.Value
        myFormParameterStrB = TxtTotallotprice.Value
        myFormParameterStrC = TxtTotallotsumcost.Value
        myFormParameterStrD = TxtTotallotlotreducemoney.Value
        myFormParameterStrE = TxtTotallotamount.Value
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        ' Reloading rebuilds the grid from the database. In Edit mode the quantities saved in
        ' myDsLotno come back; otherwise every quantity returns to zero.
        If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ShowLotno()
        End If
    End Sub

    Private Sub TxtLotno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLotno.KeyDown
        ' Enter reloads with the typed text as a lot-number filter. This also discards quantities
        ' typed but not yet confirmed.
        If e.KeyCode = Keys.Enter Then ShowLotno()
    End Sub

    Private Function LotParamName(ByVal mName As String) As String
        ' OleDb takes "?" placeholders and binds by position, while the other providers bind by
        ' the @name.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub AddLotParam(ByVal mCommand As IDbCommand, ByVal mName As String, ByVal mValue As Object)
        Dim mParam As IDbDataParameter = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        ' A Nothing value is sent as DBNull.Value, so the parameter still carries a database null.
        If mValue Is Nothing Then mValue = DBNull.Value
        mParam.Value = mValue
        mCommand.Parameters.Add(mParam)
    End Sub

End Class
