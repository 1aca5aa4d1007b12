' Works out the cost of the focused grid row for a stock code and writes it into that row's Cost
' cell. CalcCost skips when myCalcStockTotal is "Y", and CalcCostStockTotal skips when it is "N".
' Each one opens a new connection on the shared myConn, myCmd and mySqldr fields, using the
' provider chosen by myDatabasetype. Each then reads the row's Stcut factor, picks a unit cost by
' cost type, and stores unit cost times Stcut after rounding it through ConV2Unit. StcodeMark
' supplies the parameter placeholder that matches the provider.
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports Infragistics.Win.UltraWinEditors


Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With no As clause this returns Object: a Decimal on success, a Double 0 on failure. The
    ''' format rounds to two decimals, and CDec parses the text back. For example, 1234.567 formats
    ''' to "1,234.57" and comes back as 1234.57. Any parse or conversion error is swallowed and
    ''' gives 0.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal)
        Try
            Dim mValue As Decimal = New Decimal
            mValue = CDec(Format(mNumbercon, "#,###,###,###.##"))
            ConV2Unit = mValue
        Catch
            ConV2Unit = 0.0
        End Try
    End Function

    Private Function StcodeMark() As String
        If myDatabasetype = 0 Then Return "?"
        Return "@Stcode"
    End Function

    ''' <summary>
    ''' Cost type "1" takes Stdcost from Stcodemain. Type "2" takes a weighted average of the
    ''' remaining balance plus Stcard receipts up to TxtDays. Type "3", and any other value, leaves
    ''' the cost at 0.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myCalcStockTotal = "Y" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim mSqlToday As String = ""
        Dim mStdayprocess As Date
        Dim mInstocks As Decimal
        Dim mIncosts As Decimal
        Dim mInsumcosts As Decimal
        Dim mStremain As Decimal
        Dim mStremaincost As Decimal = 0
        Dim mStremainsumcost As Decimal
        Dim mStremainStart As Decimal
        Dim mStremaincostStart As Decimal
        Dim mStremainsumcostStart As Decimal
        Dim mCost As Decimal
        Dim mCutstock As Decimal
        Dim mQuanCut As Decimal
        Dim mAddDays As Date

        ' Each call replaces the shared connection and command with new objects for the configured
        ' provider. The caller's connection is closed first, else it is lost open.
        If myConn IsNot Nothing Then myConn.Close()
        ' For any other myDatabasetype value, the previous connection and command objects are kept
        ' and reused with the current connection string.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With
            ' Defaults to now, so under type "2" a missing Stcodemain row makes the Stcard window
            ' start tomorrow.
            mStdayprocess = Date.Now
            mStremainStart = 0
            mStremaincostStart = 0
            mStremainsumcostStart = 0
            mInstocks = 0
            mIncosts = 0
            mInsumcosts = 0
            mStremain = 0
            mStremainsumcost = 0
            mCost = 0
            mCutstock = 0
            mQuanCut = 0
            ' Stcut is read from the focused row. A value that cannot convert to Decimal raises an
            ' exception, and the Catch reports it.
            mQuanCut = Me.GridView.GetFocusedRowCellValue("Stcut")
            mCutstock = mQuan * mQuanCut
            ' mQuan only gates the lookup here. When quantity times Stcut is zero or negative, no
            ' query runs and the Cost cell is set to 0.
            If mCutstock > 0 Then
                If mStcosttype = "1" Then
                    mSqlToday = "Select * From Stcodemain Where Stcode =" & StcodeMark() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlToday
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        ' Read returns False when nothing matches, HasRows is then False, and the
                        ' cost falls back to 0. A NULL Stdcost would throw on conversion.
                        .Read()
                        If .HasRows = True Then
                            mCost = .Item("Stdcost")
                        Else
                            mCost = 0
                        End If
                        .close()
                    End With
                End If
                If mStcosttype = "2" Then
                    mSqlToday = "Select * From Stcodemain Where Stcode =" & StcodeMark() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlToday
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' The stored Stdayprocess is taken as the date at which the
                            ' Stcoderemain sums stand. Stcard receipts are counted only after it.
                            mStdayprocess = .Item("Stdayprocess")
                        End If
                        .close()
                    End With
                    ' An aggregate query always returns one row, even with no matching
                    ' Stcoderemain rows. In that case the sums are NULL, which is why each column
                    ' is checked with IsDBNull before use.
                    mSqlToday = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mSqlToday = mSqlToday & "From Stcoderemain Where Stcode =" & StcodeMark() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlToday
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("ChkStremain")) Then mStremainStart = .Item("ChkStremain")
                            If Not IsDBNull(.Item("ChkStremaincost")) Then mStremaincostStart = .Item("ChkStremaincost")
                            If Not IsDBNull(.Item("ChkStremainsumcost")) Then mStremainsumcostStart = .Item("ChkStremainsumcost")
                        End If
                        .close()
                    End With
                    ' Starting one day after Stdayprocess keeps that day's Stcard rows out of the
                    ' window.
                    mAddDays = DateAdd(DateInterval.Day, 1, mStdayprocess)
                    mSqlToday = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mSqlToday = mSqlToday & " From Stcard Where Stcode =" & StcodeMark() & " "
                    ' The dates are spliced into the SQL text by SeekDate, and only Stcode is
                    ' bound as a parameter. Between includes both ends. If TxtDays falls before
                    ' mAddDays, no rows match and the sums stay 0.
                    mSqlToday = mSqlToday & " And Days Between " & SeekDate(mAddDays) & " And " & SeekDate(TxtDays.DateTime) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlToday
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            If Not IsDBNull(.Item("Instocks")) Then mInstocks = .Item("Instocks")
                            If Not IsDBNull(.Item("Incosts")) Then mIncosts = .Item("Incosts")
                            If Not IsDBNull(.Item("Insumcosts")) Then mInsumcosts = .Item("Insumcosts")
                        End If
                        .close()
                    End With
                    ' Example: a start balance of 10 units worth 500, plus receipts of 5 units
                    ' worth 300, gives 15 units worth 800. The unit cost is 800/15 ≈ 53.3333. With
                    ' Stcut 2 the cell gets ConV2Unit(106.6667) = 106.67.
                    mStremain = mStremainStart + mInstocks
                    mStremainsumcost = mStremainsumcostStart + mInsumcosts
                    ' When the combined balance is zero or negative, the division is skipped and
                    ' the cost stays 0.
                    If mStremain > 0 Then mCost = mStremainsumcost / mStremain
                End If
                If mStcosttype = "3" Then
                    mCost = 0
                End If
            End If

            ' The stored cost is unit cost times Stcut, not times quantity. A zero or negative
            ' unit cost is written as 0.
            If mCost > 0 Then
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), ConV2Unit(mCost * mQuanCut))
            Else
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success and on error alike, so the shared reader and connection end up
            ' closed before the next call replaces them.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors CalcCost and writes the same Cost cell in the same way. The difference is that type
    ''' "2" reads a precomputed Cost from Stocktotal instead of averaging balances and Stcard
    ''' receipts.
    ''' </summary>
    Private Sub CalcCostStockTotal(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If myCalcStockTotal = "N" Then Exit Sub
        If Trim(mStcode).Length = 0 Then Exit Sub
        Dim mSqlToday As String = ""
        Dim mStdayprocess As Date
        Dim mInstocks As Decimal
        Dim mIncosts As Decimal
        Dim mInsumcosts As Decimal
        Dim mStremain As Decimal
        Dim mStremaincost As Decimal = 0
        Dim mStremainsumcost As Decimal
        Dim mStremainStart As Decimal
        Dim mStremaincostStart As Decimal
        Dim mStremainsumcostStart As Decimal
        Dim mCost As Decimal
        Dim mCutstock As Decimal
        Dim mQuanCut As Decimal

        If myConn IsNot Nothing Then myConn.Close()
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Try
            With myConn
                ' The connection was just created above and is already closed, so this only
                ' matters when no Select Case branch ran.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With
            mStdayprocess = Date.Now
            mStremainStart = 0
            mStremaincostStart = 0
            mStremainsumcostStart = 0
            mInstocks = 0
            mIncosts = 0
            mInsumcosts = 0
            mStremain = 0
            mStremainsumcost = 0
            mCost = 0
            mCutstock = 0
            mQuanCut = 0
            mQuanCut = Me.GridView.GetFocusedRowCellValue("Stcut")
            ' As in CalcCost, a non-positive product skips every lookup and leads to a Cost of 0.
            mCutstock = mQuan * mQuanCut
            If mCutstock > 0 Then
                If mStcosttype = "1" Then
                    mSqlToday = "Select * From Stcodemain Where Stcode =" & StcodeMark() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlToday
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            mCost = .Item("Stdcost")
                        Else
                            mCost = 0
                        End If
                        .close()
                    End With
                End If
                If mStcosttype = "2" Then
                    ' Stocktotal is expected to hold one row per code. Only the first row read is
                    ' used.
                    mSqlToday = "Select * From Stocktotal Where Stcode =" & StcodeMark() & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlToday
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        .Read()
                        If .HasRows = True Then
                            ' With no Stocktotal row, mCost keeps its initial 0. A NULL Cost value
                            ' would throw and be reported by the Catch.
                            mCost = .Item("Cost")
                        End If
                        .close()
                    End With
                End If
                If mStcosttype = "3" Then
                    mCost = 0
                End If
            End If

            ' Same rule as CalcCost: unit cost times Stcut, rounded to two decimals by ConV2Unit,
            ' or 0 when the cost is not positive.
            If mCost > 0 Then
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), ConV2Unit(mCost * mQuanCut))
            Else
                Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the Cost cell keeps whatever value
            ' it had before the failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub

End Class
