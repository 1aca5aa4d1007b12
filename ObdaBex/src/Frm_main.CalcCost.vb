' Works out a cost for the focused row of GridView and writes it into that row's Cost column,
' reading stock data through the database provider that myDatabasetype selects. Both cost routines
' follow the same path. They close and replace the shared myConn and myCmd with a new connection
' and command for the provider, then open the connection. Next they run single-parameter queries
' keyed on the stock code through the shared reader mySqldr, set Cost, and close the connection in
' Finally. StcodeParam supplies the placeholder text so one SQL string works with both positional
' and named parameters.
Imports System.Management
Imports Stimulsoft.Report
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.Data
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors


Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    Private Function StcodeParam() As String
        'parameter marker of the stock code for the current database type
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@Stcode"
    End Function

    ''' <summary>
    ''' mStcutquan is the quantity in stock units, and the value written to Cost is the unit cost
    ''' times that quantity, passed through ConV2Unit. A blank or space-only code returns before any
    ''' connection is touched, leaving Cost unchanged. A quantity of zero or less skips every query
    ''' and writes 0.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mStcutquan As Decimal, ByVal mStcosttype As String)
        'คำนวณต้นทุนสินค้า
        If Trim(mStcode).Length = 0 Then
            Return
        End If

        Dim mSQLstring As String = ""
        Dim mStstockfactor As Decimal = 0

        ' The caller's connection is closed before myConn is replaced, so it is not left open.
        If myConn IsNot Nothing Then myConn.Close()
        ' Only values 0, 1 and 2 create new objects; any other value reuses whatever myConn and
        ' myCmd already hold.
        Select Case myDatabasetype
            Case 0 'ACCESS
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SQLSERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MYSQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' For type 2 this stays Now when the stock code has no Stcodemain row, so the movement
            ' range below then starts tomorrow.
            Dim mPricedate As Date = Now

            Dim mBeginStqty, mBeginStvalue, mBeginStsumvalue As Decimal
            Dim mInStock, mInStockvalue, mInStocksumvalue As Decimal
            Dim mTotalInstock, mTotalInstockvalue As Decimal

            mBeginStqty = 0
            mBeginStvalue = 0
            mBeginStsumvalue = 0
            mInStock = 0
            mInStockvalue = 0
            mInStocksumvalue = 0
            mTotalInstock = 0
            mTotalInstockvalue = 0

            ' Stays 0 unless a cost type below sets it, and any result of 0 or less ends as Cost 0
            ' at the bottom.
            Dim mStdcost As Decimal = 0
            'process by stock Quantity
            If mStcutquan > 0 Then
                '------------------STANDARD COST
                If mStcosttype = "1" Then
                    mSQLstring = "Select * From Stcodemain Where Stcode =" & StcodeParam() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    'Read Record

                    With mySqldr
                        ' HasRows reports whether the query returned any row; when it did, Read
                        ' has moved onto the first one, so Stdcost comes from the first matching
                        ' record.
                        .Read()
                        If .HasRows = True Then
                            mStdcost = .Item("Stdcost")
                        Else
                            mStdcost = 0
                        End If

                        .Close()
                    End With
                End If
                '--------------------------SNAPSHOP LAST PROCESS DAY
                If mStcosttype = "2" Then
                    'READ LAST PROCESS DATE
                    mSQLstring = "Select * From Stcodemain Where Stcode =" & StcodeParam() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    'Read Record

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' The last processing date is where counting of Stcard movements
                            ' begins, from the following day.
                            mPricedate = .Item("Stdayprocess")
                        End If
                        .Close()
                    End With
                    'Sum Beginning remain 
                    mSQLstring = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSQLstring = mSQLstring & "From Stcoderemain Where Stcode =" & StcodeParam() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    'Read Record
                    With mySqldr
                        ' A Sum query returns one row even when no records match, but each sum is
                        ' then DBNull, so the IsDBNull checks keep the zero defaults.
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("ChkStremain")) = False Then
                                mBeginStqty = .Item("ChkStremain")
                            End If
                            If IsDBNull(.Item("ChkStremaincost")) = False Then
                                mBeginStvalue = .Item("ChkStremaincost")
                            End If
                            If IsDBNull(.Item("ChkStremainsumcost")) = False Then
                                mBeginStsumvalue = .Item("ChkStremainsumcost")
                            End If
                        End If
                        .Close()
                    End With
                    '-----------------------
                    Dim mTodate As Date = DateAdd(DateInterval.Day, 1, mPricedate)
                    mSQLstring = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSQLstring = mSQLstring & " From Stcard Where Stcode =" & StcodeParam() & " "
                    ' The dates go into the SQL as text from SeekDate rather than as parameters,
                    ' so @Stcode remains the only parameter and the single ? used with OleDb still
                    ' matches it.
                    mSQLstring = mSQLstring & " And Days Between " & SeekDate(mTodate) & " And " & SeekDate(TxtDays.DateTime) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    'Read Record
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("Instocks")) = False Then
                                mInStock = .Item("Instocks")
                            End If
                            If IsDBNull(.Item("Incosts")) = False Then
                                mInStockvalue = .Item("Incosts")
                            End If
                            If IsDBNull(.Item("Insumcosts")) = False Then
                                mInStocksumvalue = .Item("Insumcosts")
                            End If
                        End If
                        .Close()
                    End With
                    ' The average unit cost is the opening sum cost plus the movement sum cost,
                    ' divided by the opening quantity plus the moved quantity. For example, 10
                    ' units worth 500 plus 5 units worth 300 gives 800 / 15 = 53.33 per unit. A
                    ' total quantity of zero or less skips the division, and the cost stays 0.
                    mTotalInstock = mBeginStqty + mInStock
                    mTotalInstockvalue = mBeginStsumvalue + mInStocksumvalue
                    If mTotalInstock > 0 Then
                        mStdcost = mTotalInstockvalue / mTotalInstock
                    End If
                End If
                '3 ปรับปรุงค่าต้นทุนใหม่ให้ทุกรายการในบิล-------------------------------------------------
                If mStcosttype = "3" Then
                    ' Type 3 forces zero, so the row's Cost is written as 0.
                    mStdcost = 0
                End If
            End If
            If mStdcost > 0 Then
                ' For example, a unit cost of 53.33 and 3 units gives 159.99 before ConV2Unit.
                ' Only the focused row changes, so the caller must focus the target row first.
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), ConV2Unit((mStdcost * mStcutquan)))
            Else
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' Any database or conversion error is reported and the row's Cost keeps its old value;
            ' Return still passes through Finally.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        Finally
            ' Closing here on success and on failure means the method does not leave the shared
            ' connection open.
            If myConn IsNot Nothing Then myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Works from the row's Stcut factor read from the grid. mQuan times Stcut only decides whether
    ''' a cost is looked up, and the Cost written is the unit cost times Stcut alone. For example,
    ''' mQuan 3 and Stcut 12 give 36, which passes the check, and a Stocktotal cost of 5 then writes
    ''' ConV2Unit(60). The method does nothing when myCalcStockTotal is "N".
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)

        '--เรียกคำนวณค่าต้นทุน
        If myCalcStockTotal = "N" Then
            Return
        End If

        If Trim(mStcode).Length = 0 Then
            Return
        End If

        Dim mSQLstring As String = ""
        Dim mStstockfactor As Decimal = 0

        ' The caller's connection is closed before myConn is replaced, so it is not left open.
        If myConn IsNot Nothing Then myConn.Close()
        Select Case myDatabasetype
            Case 0 'ACCESS
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SQLSERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MYSQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mPricedate As Date = Now

            Dim mBeginStqty, mBeginStvalue, mBeginStsumvalue As Decimal
            Dim mInStock, mInStockvalue, mInStocksumvalue As Decimal
            Dim mTotalInstock, mTotalInstockvalue As Decimal

            mBeginStqty = 0
            mBeginStvalue = 0
            mBeginStsumvalue = 0
            mInStock = 0
            mInStockvalue = 0
            mInStocksumvalue = 0
            mTotalInstock = 0
            mTotalInstockvalue = 0

            Dim mStdcost As Decimal = 0
            Dim mStcutquan As Decimal = 0
            Dim mStcut As Decimal = 0

            ' A DBNull Stcut cell cannot convert to Decimal, so it raises an error that the Catch
            ' handler shows.
            mStcut = Me.GridView.GetFocusedRowCellValue("Stcut")
            mStcutquan = mQuan * mStcut

            'process by stock Quantity
            If mStcutquan > 0 Then
                '------------------STANDARD COST--------------------------------------------------------------
                If mStcosttype = "1" Then
                    mSQLstring = "Select * From Stcodemain Where Stcode =" & StcodeParam() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    'Read Record

                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mStdcost = .Item("Stdcost")
                        Else
                            mStdcost = 0
                        End If

                        .close()
                    End With
                End If
                '---------------------------------COST BY STOCKTOTAL COST PER 1 UNIT---------------------------------------------------------------
                If mStcosttype = "2" Then
                    ' Type 2 here takes the Cost column of the first Stocktotal row for the code
                    ' as it stands; with no row, the cost stays 0 and Cost is written as 0.
                    mSQLstring = "Select * From Stocktotal Where Stcode =" & StcodeParam() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQLstring
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    'Read Record
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mStdcost = .Item("Cost")
                        End If

                        .close()
                    End With
                End If
                '3 ปรับปรุงค่าต้นทุนใหม่ให้ทุกรายการในบิล-------------------------------------------------
                If mStcosttype = "3" Then
                    mStdcost = 0
                End If
            End If
            If mStdcost > 0 Then
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), ConV2Unit((mStdcost * mStcut)))
            Else
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' As in CalcCost, the Finally block still closes the connection after this Return.
            Return
        Finally
            If myConn IsNot Nothing Then myConn.Close()
        End Try

    End Sub
End Class
