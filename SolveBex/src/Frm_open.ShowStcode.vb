' Fills the focused row of the form's GridView with a stock item found by code or barcode, using
' whichever of the three database providers myModule.myDatabasetype selects. The item's SNtype
' decides the row's location and whether a serial-number window or an open-lot window follows,
' through the form flags mShowSN and mShowFIFO. The stock quantity is costed by CalcCost or
' CalcCostStockTotal before CalcAmount totals the grid. If the item is already in the grid, the
' user is asked whether to keep it, and refusing blanks the row. The form's mChkLoop flag is
' cleared for the lookup and set back to True on every exit.
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode may be a stock code or a barcode; mQuanstock is the entered quantity, which is
    ''' multiplied by the item's Stcut.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String, ByVal mQuanstock As Decimal)
        Dim Mysqlst, ItemCode, Costtype As String
        Dim ItemNo As Integer
        Dim Cut As Decimal

        mShowSN = False
        Mysqlst = "" : mChkLoop = False
        ' Makes a connection and command of the matching provider; a database type outside 0 to 2
        ' leaves the previous objects in place.
        Select Case myModule.myDatabasetype
            Case 0 'access
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1 'ms sql
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2 'mysql
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
                myModule.myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' Puts in a new connection of the same provider, and this is the one opened below and
        ' given to the command.
        Select Case myModule.myDatabasetype
            Case 0 'access
                myModule.myConn = New OleDb.OleDbConnection
            Case 1 'ms sql
                myModule.myConn = New SqlClient.SqlConnection
            Case 2 'mysql
                myModule.myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn : .Open()
            End With
            Dim mMark1 As String = "@SeekCode1", mMark2 As String = "@SeekCode2"
            ' OleDb takes only positional "?" markers, so the parameter names do not matter for
            ' Access. Both parameters carry the same value, so their order cannot change the
            ' result.
            If myModule.myDatabasetype = 0 Then mMark1 = "?" : mMark2 = "?"
            ' A code may match an item's Stcode or its Barcodeitem, and more than one row may come
            ' back.
            Mysqlst = "Select * From View_stcode where Stcode = " & mMark1 & " Or Barcodeitem = " & mMark2 & " Order by Stitem"

            'command
            With myModule.myCmd
                .CommandType = CommandType.Text : .CommandText = Mysqlst
                .Parameters.Clear()
                ' A Nothing SeekCode is sent as an empty string, so the parameter always has a
                ' value.
                .Parameters.AddWithValue("@SeekCode1", If(SeekCode, ""))
                .Parameters.AddWithValue("@SeekCode2", If(SeekCode, ""))
                .Connection = myModule.myConn
            End With
            myModule.mySqldr = myModule.myCmd.ExecuteReader
            ' Only one Read is made, so with several matches the row with the lowest Stitem is
            ' used; HasRows then tells whether anything matched.
            myModule.mySqldr.Read()
            ItemCode = "" : Costtype = "" : ItemNo = 0
            If myModule.mySqldr.HasRows = True Then
                ItemCode = myModule.mySqldr.Item("Stcode")
                ItemNo = myModule.mySqldr.Item("Stitem")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myModule.mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), myModule.mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), myModule.mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myModule.mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), myModule.mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), myModule.mySqldr.Item("Stcut"))
                ' Serial (Y) and FIFO (F) items get a blank location.
                If myModule.mySqldr.Item("SNtype") = "Y" Then GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                If myModule.mySqldr.Item("SNtype") = "F" Then GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                If myModule.mySqldr.Item("SNtype") = "N" Then
                    ' For N items, a non-blank myLocationcode takes priority; otherwise the item's
                    ' Locationmain is used.
                    If Trim(myModule.myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myModule.mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myModule.myLocationcode)
                    End If

                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), myModule.mySqldr.Item("Cuttype"))
                Costtype = myModule.mySqldr.Item("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), Costtype)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), myModule.mySqldr.Item("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), myModule.mySqldr.Item("SNtype"))
                ' With an SNtype other than Y, F or N, mShowSN stays False from the start of the
                ' method and mShowFIFO keeps its earlier value.
                If myModule.mySqldr.Item("SNtype") = "Y" Then
                    mShowSN = True : mShowFIFO = False 'new serial 20/06/2010
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                End If
                If myModule.mySqldr.Item("SNtype") = "F" Then
                    mShowSN = False : mShowFIFO = True
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "F")
                End If
                If myModule.mySqldr.Item("SNtype") = "N" Then
                    mShowSN = False : mShowFIFO = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mQuanstock)
                ' Stquan is the quantity in stock units, for example Stcut 12 and mQuanstock 2
                ' give 24, and Cut keeps the same 24 for costing.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), myModule.mySqldr.Item("Stcut") * mQuanstock)
                Cut = 0
                Cut = myModule.mySqldr.Item("Stcut") * mQuanstock
                myModule.mySqldr.Close()
                ' myCalcStockTotal "N" chooses CalcCost, and any other value chooses
                ' CalcCostStockTotal; both get the code, the stock-unit quantity and the cost
                ' type.
                If myModule.myCalcStockTotal = "N" Then
                    CalcCost(ItemCode, Cut, Costtype)
                Else
                    CalcCostStockTotal(ItemCode, Cut, Costtype)
                End If
                CalcAmount()
                ''Check Dup
                If myModule.CheckDup2Value(ItemCode, ItemNo, "Stcode", "Stitem", GridView) = True Then
                    ' Answering No puts every column back to its empty-row defaults and ends the
                    ' method before any serial or lot window opens.
                    If MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "1")
                        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                        CalcAmount()
                        GridView.Focus()
                        Me.KeyPreview = True
                        Exit Sub
                    End If
                End If
                ' Stcode is written again with mChkLoop False, and the flag is set to True before
                ' the serial window opens.
                If mShowSN = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), ItemCode)
                    mChkLoop = True
                    ShowSNWindows()
                End If
                '' Special FIFO
                If mShowFIFO = True Then
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), ItemCode)
                    mChkLoop = True
                    ShowOpenlot()
                End If
            Else
                ' When nothing matches, a row whose Stcode is "-" keeps its contents, and any
                ' other row is reset to the defaults and totals are recalculated.
                If GridView.GetFocusedRowCellValue(GridView.Columns("Stcode")) <> "-" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                    CalcAmount()
                End If
            End If
            myModule.mySqldr.Close()
        Catch ex As Exception
            ' Any failure, from opening the connection to the costing calls, is shown to the user
            ' with mErrorMsg in front of the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
        Finally
            ' Runs on every exit, including the early Exit Sub, so mChkLoop ends True, KeyPreview
            ' ends False and the connection is closed.
            mChkLoop = True : Me.KeyPreview = False : myModule.myConn.Close()
        End Try
    End Sub
End Class
