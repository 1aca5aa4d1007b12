' Cancels a saved point-of-sale document inside one database transaction. It deletes the
' document's Stcard entries and returns sold quantities to Stocktotal, Stocklocation and Stcard
' according to each grid row's SNtype code (N, Y or F). It then marks the Salehead row with status
' C, deletes the Cashhead, Cashdetail and Salereduce rows, and deletes the Arcard row when its
' balance is zero. Cancelsale walks the grid by moving its focus, so every per-row query reads the
' focused row. All statements share the form's myConn, myCmd and myTr and get placeholders from
' AddCmdParam, which names parameters by the current count, so each statement begins with
' Parameters.Clear.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data
Imports Infragistics.Win.UltraWinGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports Stimulsoft.Report
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win
Imports DevComponents.DotNetBar

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only after three guards pass and the user confirms. From the first Stcard delete to the
    ''' log entry, everything runs under one ReadCommitted transaction, so an exception at any step
    ''' rolls back all earlier deletes and stock updates and leaves the totals on screen as they
    ''' were.
    ''' </summary>
    Private Sub Cancelsale()
        Dim xsql As String

        Dim sUpdateTr As OleDb.OleDbTransaction
        Dim sUpdateTrsql As SqlClient.SqlTransaction
        Dim sUpdateTrmysql As MySqlTransaction
        Dim mDiscount As Decimal
        Dim mReduceType As String
        Dim Mtotalarcardremain As Decimal
        Dim mRow As Integer
        Dim m_RowCount As Integer
        Dim xStcardremain As Decimal
        Dim Minquan As Decimal
        Dim dsStcardlot As DataSet
        Dim xInseries As String
        Dim xStocklocation As String
        ' MTotalquan and MCost are reused by the Y and F branches for Stocktotal. In the Y branch
        ' MCost holds the unit Cost column; in the F branch it holds the Sumcost column, so the
        ' two branches compute the new Sumcost differently.
        Dim MTotalquan, MCost, XStquan As Decimal
        Dim Mfound As Boolean
        Dim m_Totalremians As Decimal

        Dim NStockTotalquan, NStockTotalcost As Decimal
        Dim NStocklocationquan As Decimal

        ' A leading N in the status label stops the cancel with the connection warning before any
        ' database object is created.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' A cancel flag of N ends the call silently, with no message and no focus change.
        If POS_cancelsale = "N" Then
            Exit Sub
        End If

        ' Without a document number there is nothing to match Refdoc or Docno against, so nothing
        ' runs.
        If Trim(LabelDocno.Text).Length = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        If MessageBox.Show(mCancelMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' The provider is chosen by myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any
        ' other value creates no connection or command here.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        xsql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                ' Open is inside the Try, so a failed open goes to the Catch before any
                ' transaction has begun on this connection.
                .Open()
            End With


            ' The loop index is not used to read rows. Each pass reads the focused row, and
            ' MoveNext at the bottom advances the focus, so the focus must start on the first row
            ' and nothing else may move it during the loop.
            GridView.MoveFirst()
            ' One transaction covers the whole cancel. Every command below sets Transaction =
            ' myTr, because SqlClient and OleDb reject a command on a connection with a pending
            ' local transaction unless the command is enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            For mRow = 0 To GridView.RowCount - 1
                ' Parameters are cleared before each statement because AddCmdParam names them by
                ' the current count. For this delete the three values become @p0, @p1 and @p2 (or
                ' three ? marks on OleDb), in the order they appear in the text.
                myCmd.Parameters.Clear()
                xsql = "Delete From Stcard "
                xsql &= "Where Refdoc=" & AddCmdParam(myCmd, LabelDocno.Text) & " And Srcdoc=" & AddCmdParam(myCmd, myFormName) & " And Stcode=" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                ' For rows whose SNtype starts with Y, the delete is narrowed by Outseries to the
                ' sold serial, so cards for other serials of the same Stcode on this document are
                ' left for their own grid rows.
                If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                    xsql &= " And Outseries =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("SN")))
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = xsql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                'Return Stock

                If myCalcStockTotal = "Y" Then
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then 'FIFO not return Stocktotal
                        ' For SNtype N, Stocktotal holds a quantity and a unit Cost. The cancelled
                        ' Stquan is added back and Sumcost is recomputed as quantity times Cost.
                        ' Example: Totalquan 10, Cost 5 and Stquan 2 give Totalquan 12 and Sumcost
                        ' 60.
                        NStockTotalquan = 0
                        NStockTotalcost = 0
                        myCmd.Parameters.Clear()
                        xsql = "Select * From Stocktotal Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = xsql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        ' Read is called before HasRows. When no Stocktotal row exists, both
                        ' counters stay at zero and the following UPDATE matches no row.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            NStockTotalquan = mySqldr.Item("Totalquan")
                            NStockTotalcost = mySqldr.Item("Cost")
                        End If
                        ' The reader must be closed before myCmd runs again, since the connection
                        ' accepts no further command while a reader is open on it.
                        mySqldr.Close()

                        NStockTotalquan = NStockTotalquan + GridView.GetFocusedRowCellValue("Stquan")

                        myCmd.Parameters.Clear()
                        ' Computed numbers are written into the SQL text with InvariantCulture, so
                        ' the decimal separator is a dot whatever the workstation's regional
                        ' settings. Only the Stcode key is passed as a parameter.
                        xsql = "Update Stocktotal Set Totalquan = " & NStockTotalquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & (NStockTotalquan * NStockTotalcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = xsql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        NStocklocationquan = 0
                        myCmd.Parameters.Clear()
                        ' Location stock is keyed by the grid row's Locationcode and follows the
                        ' same read, add and write pattern, adding Stquan to Quan. Example: Quan 4
                        ' and Stquan 2 write 6.
                        xsql = "Select * From Stocklocation Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode = " & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = xsql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            NStocklocationquan = mySqldr.Item("Quan")
                        End If
                        mySqldr.Close()

                        NStocklocationquan = NStocklocationquan + GridView.GetFocusedRowCellValue("Stquan")
                        myCmd.Parameters.Clear()
                        xsql = "Update Stocklocation Set Quan = " & NStocklocationquan & " "
                        xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And  Locationcode = " & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = xsql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                End If

                If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then 'SN Return Stcard
                    ' The Stcard row with this Stcode, with the sold serial as Inseries and with
                    ' the grid's Stcarditem gets SNstatus set to Y. Stcarditem is passed
                    ' unconverted, so its parameter type follows the grid cell.
                    myCmd.Parameters.Clear()
                    xsql = "Update Stcard Set "
                    xsql &= "SNstatus='Y' Where Stcode=" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And "
                    xsql &= "Inseries=" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("SN"))) & " And "
                    xsql &= "Stcarditem=" & AddCmdParam(myCmd, GridView.GetFocusedRowCellValue("Stcarditem")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    'Return Stock
                    If myCalcStockTotal = "Y" Then
                        ' A new adapter of the matching provider is built with its select command
                        ' already bound to myConn and myTr. The Fill below therefore reads inside
                        ' the same transaction and sees the changes made earlier in it.
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand("", myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand("", myConn, myTr)
                            Case 2
                                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("", myConn, myTr)
                        End Select

                        xsql = "Select * From SaleSN "
                        ' These parameters go on the adapter's own SelectCommand, which starts
                        ' empty, so numbering begins at @p0 without a Clear.
                        xsql &= " Where Docno = " & AddCmdParam(myAdapter.SelectCommand, LabelDocno.Text) & " And Item = " & AddCmdParam(myAdapter.SelectCommand, GridView.GetFocusedRowCellValue("Item")) & " "

                        xsql &= " Order by SNlocation "
                        myAdapter.SelectCommand.CommandText = xsql

                        dsStcardlot = New DataSet
                        myAdapter.Fill(dsStcardlot, "SaleSN")
                        With dsStcardlot
                            ' Each SaleSN row for this document and Item adds exactly one unit.
                            ' Stocktotal Totalquan rises by 1 and Sumcost becomes Totalquan times
                            ' the unit Cost, then the Stocklocation row for SNlocation gains 1.
                            ' Example: two rows at locations A and B, with Totalquan 5 and Cost
                            ' 20, end at Totalquan 7 and Sumcost 140, and A and B each gain 1.
                            For m_RowCount = 0 To .Tables("SaleSN").Rows.Count - 1
                                xStocklocation = .Tables("SaleSN").Rows(m_RowCount).Item("SNlocation")
                                MTotalquan = 0
                                MCost = 0
                                myCmd.Parameters.Clear()
                                xsql = "Select * From Stocktotal Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    MTotalquan = mySqldr.Item("Totalquan")
                                    MCost = mySqldr.Item("Cost")
                                End If
                                mySqldr.Close()

                                MTotalquan = MTotalquan + 1

                                myCmd.Parameters.Clear()
                                xsql = "Update Stocktotal Set Totalquan = " & MTotalquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & (MTotalquan * MCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                                XStquan = 0
                                myCmd.Parameters.Clear()
                                xsql = "Select * From Stocklocation Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode = " & AddCmdParam(myCmd, xStocklocation)
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    XStquan = mySqldr.Item("Quan")
                                End If
                                mySqldr.Close()
                                XStquan = XStquan + 1
                                myCmd.Parameters.Clear()
                                xsql = "Update Stocklocation Set Quan = " & XStquan & ""
                                xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And  Locationcode = " & AddCmdParam(myCmd, xStocklocation)
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Next
                        End With
                    End If
                End If
                If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then 'Lot Retrun


                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand("", myConn, myTr)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand("", myConn, myTr)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("", myConn, myTr)
                    End Select

                    ' Salelotno supplies each sold lot's number, location, quantity and costs for
                    ' this document, Stcode and Item. Ordering by Lotlocation only fixes the order
                    ' in which stock rows are touched.
                    xsql = "Select Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount From Salelotno"
                    xsql &= " Where Docno = " & AddCmdParam(myAdapter.SelectCommand, LabelDocno.Text) & " And Stcode = " & AddCmdParam(myAdapter.SelectCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Item = " & AddCmdParam(myAdapter.SelectCommand, GridView.GetFocusedRowCellValue("Item")) & " "
                    xsql &= " Order by Lotlocation "
                    myAdapter.SelectCommand.CommandText = xsql

                    dsStcardlot = New DataSet
                    myAdapter.Fill(dsStcardlot, "Salelotno")
                    With dsStcardlot
                        ' For each lot, the Stcard row matching Stcode, Locationcode and Inseries
                        ' equal to the lot number has its Lotremain raised by Lotquan. Example:
                        ' Lotremain 3 and Lotquan 2 give 5. When no card exists the value starts
                        ' at 0 and the UPDATE matches nothing.
                        For m_RowCount = 0 To .Tables("Salelotno").Rows.Count - 1
                            xStcardremain = 0
                            Minquan = 0
                            xStocklocation = .Tables("Salelotno").Rows(m_RowCount).Item("Lotlocation")
                            xInseries = .Tables("Salelotno").Rows(m_RowCount).Item("Lotno")

                            myCmd.Parameters.Clear()
                            xsql = "Select * From Stcard Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode=" & AddCmdParam(myCmd, xStocklocation) & " And Inseries = " & AddCmdParam(myCmd, xInseries)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = xsql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                xStcardremain = mySqldr.Item("Lotremain")
                            End If
                            mySqldr.Close()
                            Minquan = xStcardremain + dsStcardlot.Tables("Salelotno").Rows(m_RowCount).Item("Lotquan")
                            myCmd.Parameters.Clear()
                            ' Here the new Lotremain is passed as a parameter. It is added first,
                            ' so its placeholder comes before the three key placeholders and the
                            ' positional ? marks on OleDb line up with the text.
                            xsql = "Update Stcard Set Lotremain = " & AddCmdParam(myCmd, Minquan) & " "
                            xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode=" & AddCmdParam(myCmd, xStocklocation) & " And Inseries = " & AddCmdParam(myCmd, xInseries)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = xsql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                            'Lot Return Stock
                            If myCalcStockTotal = "Y" Then
                                ' The lot branch reads Sumcost rather than Cost and adds the lot's
                                ' Lotsumcost from Salelotno. Example: Totalquan 8, Sumcost 400,
                                ' Lotquan 2 and Lotsumcost 100 write Totalquan 10 and Sumcost 500.
                                MTotalquan = 0
                                MCost = 0
                                myCmd.Parameters.Clear()
                                xsql = "Select * From Stocktotal Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    MTotalquan = mySqldr.Item("Totalquan")
                                    MCost = mySqldr.Item("Sumcost")
                                End If
                                mySqldr.Close()

                                MCost = MCost + dsStcardlot.Tables("Salelotno").Rows(m_RowCount).Item("Lotsumcost")
                                MTotalquan = MTotalquan + dsStcardlot.Tables("Salelotno").Rows(m_RowCount).Item("Lotquan")

                                myCmd.Parameters.Clear()
                                xsql = "Update Stocktotal Set Totalquan = " & MTotalquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & MCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                                XStquan = 0
                                myCmd.Parameters.Clear()
                                xsql = "Select * From Stocklocation Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode = " & AddCmdParam(myCmd, xStocklocation)
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()
                                If mySqldr.HasRows = True Then
                                    XStquan = mySqldr.Item("Quan")
                                End If
                                mySqldr.Close()
                                ' Location quantity for the lot's Lotlocation rises by Lotquan.
                                ' For example, Quan 6 plus Lotquan 2 writes 8.
                                XStquan = XStquan + dsStcardlot.Tables("Salelotno").Rows(m_RowCount).Item("Lotquan")
                                myCmd.Parameters.Clear()
                                xsql = "Update Stocklocation Set Quan = " & XStquan & " "
                                xsql &= " Where Stcode =" & AddCmdParam(myCmd, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And  Locationcode = " & AddCmdParam(myCmd, xStocklocation)
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = xsql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            End If

                        Next

                    End With
                End If

                ' Advancing the focus is the last step of each pass. Without it, every pass would
                ' process the same row again.
                GridView.MoveNext()

            Next

            myCmd.Parameters.Clear()
            ' The header gets status C only after all rows have succeeded and still inside the
            ' transaction, so a failure in any row leaves the status unchanged.
            xsql = "Update Salehead Set Salestatus='C' Where Docno =" & AddCmdParam(myCmd, LabelDocno.Text) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xsql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            ' Cash rows are matched by the same Refdoc and Srcdoc pair used for Stcard, so only
            ' rows tagged with this form's name for the document are removed.
            xsql = "Delete From Cashhead "
            xsql &= "Where Refdoc=" & AddCmdParam(myCmd, LabelDocno.Text) & " And Srcdoc=" & AddCmdParam(myCmd, myFormName) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xsql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            xsql = "Delete From Cashdetail "
            xsql &= "Where Refdoc=" & AddCmdParam(myCmd, LabelDocno.Text) & " And Srcdoc=" & AddCmdParam(myCmd, myFormName) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xsql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Only the first Salereduce row is read. If its Reducetype is DBNull, the type stays
            ' empty and the rate stays 0, so no member update follows.
            mDiscount = 0
            mReduceType = ""
            myCmd.Parameters.Clear()
            xsql = "Select * From Salereduce Where Docno=" & AddCmdParam(myCmd, LabelDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Reducetype")) Then
                    mReduceType = mySqldr.Item("Reducetype")
                    mDiscount = mySqldr.Item("Reducerate")
                End If
            End If
            mySqldr.Close()
            ' Reducetype 3 is the only case that touches Armember: the Reducerate is added to
            ' Memberscore for the customer in LabelArcode.
            If mReduceType = "3" Then
                m_Totalremians = 0
                ' Mfound becomes True only when the member exists and Memberscore is not DBNull,
                ' so the UPDATE runs only in that case. The addition is done in SQL, not from the
                ' value read into m_Totalremians.
                Mfound = False
                myCmd.Parameters.Clear()
                xsql = "Select * From Armember  Where Arcode =" & AddCmdParam(myCmd, LabelArcode.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = xsql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Memberscore")) Then
                        m_Totalremians = mySqldr.Item("Memberscore")
                        Mfound = True
                    End If
                End If
                mySqldr.Close()
                If Mfound = True Then
                    myCmd.Parameters.Clear()
                    xsql = "Update Armember Set "
                    ' The database adds the rate itself; the parentheses keep a negative rate
                    ' valid as a subtraction. Example: a score of 50 and a rate of 10 give 60.
                    xsql &= "Memberscore=Memberscore+(" & mDiscount & ") "
                    xsql &= " Where Arcode =" & AddCmdParam(myCmd, LabelArcode.Text) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

            End If
            myCmd.Parameters.Clear()
            ' Salereduce is deleted only after its rate has been read and applied to Memberscore
            ' above.
            xsql = "Delete From Salereduce "
            xsql &= "Where Docno=" & AddCmdParam(myCmd, LabelDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xsql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Mtotalarcardremain = 0
            myCmd.Parameters.Clear()
            ' Totalremains is Totalmoney minus Totalcredit for this document's Arcard. It stays 0
            ' when no row or a null value is found, and the DELETE then matches nothing. Example:
            ' 500 and 500 give 0 and the card is deleted; 500 and 200 leave 300 and the card is
            ' kept.
            xsql = "Select (Totalmoney-Totalcredit) As Totalremains From Arcard Where Refdoc =" & AddCmdParam(myCmd, LabelDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalremains")) Then
                    Mtotalarcardremain = mySqldr.Item("Totalremains")
                End If
            End If
            mySqldr.Close()
            If Mtotalarcardremain = 0 Then
                myCmd.Parameters.Clear()
                xsql = "Delete From Arcard "
                xsql &= "Where Refdoc=" & AddCmdParam(myCmd, LabelDocno.Text)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = xsql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            ' The log helper for the active provider receives the same connection, command and
            ' transaction and records action D under the machine name and document number.
            ' Parameters are cleared first so the helper starts from an empty list.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess("POS " & myMachineNo, myFormName, LabelDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer("POS " & myMachineNo, myFormName, LabelDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL("POS " & myMachineNo, myFormName, LabelDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            ' Commit comes before any screen reset, so RemoveFromAccount, SetTemp, ClearText and
            ' SetPromotion run only after the database changes are saved.
            myTr.Commit()
            myConn.Close()
            RemoveFromAccount()
            SetTemp()
            ClearText()
            SetPromotion(TxtDays.DateTime)
            ' The totals labels are reset to 0.00 for the next sale.
            LabelTotalallshow.Text = "0.00"
            LabelPartNo.Text = "0.00"
            LabelQuan.Text = "0.00"
            LabelTotalamount.Text = "0.00"
            LabelTotalreducemoney.Text = "0.00"
            LabelTotalreducepercent.Text = "0.00"
            LabelTotalpromotion.Text = "0.00"
            LabelTotaltrade.Text = "0.00"
            LabelTotaltax.Text = "0.00"
            LabelTotalall.Text = "0.00"
            LabelTotalnovat.Text = "0.00"

            TxtInputdata.Focus()

            ' Exit Sub still runs the Finally block, which calls Close again on the closed
            ' connection; ADO.NET connections accept repeated Close calls without error.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback has its own Try with an empty Catch, so a failing rollback cannot replace
            ' the first error already shown. This covers a failure before BeginTransaction ran on
            ' this connection.
            Try
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Runs on every exit from the Try: it closes the connection, clears the input box and
            ' returns focus to it.
            myConn.Close()
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Creates a parameter through the command's own provider, appends it and returns the
    ''' placeholder text to splice into the SQL. A Nothing value is stored as DBNull.
    ''' </summary>
    Private Function AddCmdParam(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim p As IDbDataParameter = cmd.CreateParameter()
        ' The name comes from the count before adding, so the first call after a Clear gives @p0
        ' and the next gives @p1. Calls must follow the order of placeholders in the SQL text.
        p.ParameterName = "@p" & cmd.Parameters.Count
        If value Is Nothing Then
            p.Value = DBNull.Value
        Else
            p.Value = value
        End If
        cmd.Parameters.Add(p)
        ' OleDb binds unnamed ? placeholders by position, so for provider 0 the name is set but
        ' only ? is returned. SqlClient and MySQL bind by the @p name.
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function


End Class
