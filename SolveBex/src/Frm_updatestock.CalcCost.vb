' Computes a cost for the focused row of GridView from a stock code, a quantity and a cost-type
' code, reading stock tables over a connection chosen by myDatabasetype (OleDb for 0, SQL Server
' for 1, MySQL for 2). CalcCost builds and opens the shared myConn and myCmd objects, reads
' through mySqldr, picks a unit cost by cost type, multiplies it by the row's Stcut value and
' writes the result to the Cost cell through ConV2Unit. SqlText escapes every stock code placed
' into a query string. The search button hands off to FindSTData.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports DevExpress
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Doubles single quotes for every database type, so O'Neil becomes O''Neil. Only for MySQL
    ''' (type 2) does it also double backslashes, because MySQL reads a backslash inside a string
    ''' literal as an escape.
    ''' </summary>
    Private Function SqlText(ByVal mText As String) As String
        mText = Replace(mText, "'", "''")
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        Return mText
    End Function
    ''' <summary>
    ''' A blank or whitespace-only stock code returns before any connection is touched. mQuan only
    ''' decides whether a lookup runs: the stored cost is unit cost times Stcut, not times mQuan.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        Dim mDT As Date
        Dim mStr As String = ""
        Dim Stdcost As Decimal = 0
        Dim Stdaycost As Decimal = 0
        Dim Stmaincost As Decimal = 0
        Dim Stmainsumcost As Decimal = 0
        Dim MystdayS As Decimal = 0
        Dim MyinS As Decimal = 0
        Dim MyinCostS As Decimal = 0
        Dim MyinSumCostS As Decimal = 0
        Dim mCost As Decimal = 0
        Dim mRemain As Decimal = 0
        Dim mRemaincost As Decimal = 0
        Dim mRemainsumcost As Decimal = 0
        Dim mCut As Decimal = 0
        If Trim(mStcode).Length = 0 Then
            Exit Sub
        End If
        mStr = ""
        mCost = 0
        ' Each call closes the shared connection and creates a new provider-specific connection
        ' and command pair, so they match the current myDatabasetype. For any other type value,
        ' myConn keeps its previous object.
        If myConn IsNot Nothing Then myConn.Close()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mDT = Date.Now
            Stmaincost = 0
            Stmainsumcost = 0
            mRemainsumcost = 0
            MyinCostS = 0
            MystdayS = 0
            MyinS = 0
            MyinSumCostS = 0
            Stdaycost = 0
            Stdcost = 0
            mCost = 0
            mCut = 0
            mCut = GridView.GetFocusedRowCellValue("Stcut")
            ' A zero or negative product, such as quantity 0, skips every lookup and leaves
            ' Stdcost at 0, so Cost is set to 0.
            mCost = mQuan * GridView.GetFocusedRowCellValue("Stcut")
            If mCost > 0 Then
                ' Type "1" takes the standard cost stored on the Stcodemain row, or 0 when no row
                ' exists.
                If mStcosttype = "1" Then
                    'Stdcost -----------------------------------------------------
                    mStr = "Select * From Stcodemain Where Stcode ='" & SqlText(mStcode) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        Stdcost = mySqldr.Item("Stdcost")
                    Else
                        Stdcost = 0
                    End If
                    mySqldr.close()
                End If
                ' Type "2" computes a weighted average. Stdayprocess on Stcodemain gives the last
                ' processed date; mDT stays at the current time when there is no master row.
                If mStcosttype = "2" Then
                    'Stdayprocess--------------------------------------------------
                    mStr = "Select * From Stcodemain Where Stcode ='" & SqlText(mStcode) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDT = mySqldr.Item("Stdayprocess")
                    End If
                    mySqldr.close()
                    ' Totals the remaining quantity and remaining cost for the code. A NULL sum,
                    ' as when there are no rows, leaves that total at 0.
                    mStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    mStr = mStr & "From Stcoderemain Where Stcode ='" & SqlText(mStcode) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                            mRemain = mySqldr.Item("ChkStremain")
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then
                            mRemaincost = mySqldr.Item("ChkStremaincost")
                        End If
                        If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then
                            mRemainsumcost = mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    mySqldr.close()

                    ' Stock card entries are summed from the day after Stdayprocess through today,
                    ' so entries dated on the processed day itself are excluded.
                    Dim mDT1 As Date = DateAdd(DateInterval.Day, 1, mDT)
                    mStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    mStr = mStr & " From Stcard Where Stcode ='" & SqlText(mStcode) & "' " '2012/08/03
                    mStr = mStr & " And Days Between " & SeekDate(mDT1) & " And " & SeekDate(Date.Now.Date) & " " '2012/08/03
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            MyinS = mySqldr.Item("Instocks")
                        End If
                        If Not IsDBNull(mySqldr.Item("Incosts")) Then
                            MyinCostS = mySqldr.Item("Incosts")
                        End If
                        If Not IsDBNull(mySqldr.Item("Insumcosts")) Then
                            MyinSumCostS = mySqldr.Item("Insumcosts")
                        End If
                    End If
                    mySqldr.close()
                    ' The average is (remaining sum cost + incoming sum cost) / (remaining
                    ' quantity + incoming quantity). For example, 10 remaining at 500 plus 5
                    ' incoming at 400 gives 900 / 15 = 60. The mRemain > 0 test avoids dividing by
                    ' zero.
                    mRemain = mRemain + MyinS
                    mRemainsumcost = mRemainsumcost + MyinSumCostS

                    If mRemain > 0 Then
                        Stdcost = mRemainsumcost / mRemain
                    End If
                End If
                ' Type "3", like any unrecognised type code, leaves the unit cost at 0.
                If mStcosttype = "3" Then
                    Stdcost = 0
                End If
            End If
            ' With a unit cost of 60 and Stcut 2, the value 120 goes through ConV2Unit before it
            ' is stored. A unit cost of zero or less stores 0.0.
            If Stdcost > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(Stdcost * mCut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If
        Catch ex As Exception
            ' Any exception from the connection, a query or a conversion shows this message. If
            ' the exception comes before the cell is set, the Cost cell keeps its old value.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' The connection is closed on every path, including after an error.
            If myConn IsNot Nothing AndAlso myConn.State = ConnectionState.Open Then myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Delegates straight to FindSTData.
    ''' </summary>
    Private Sub BtnSearching_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSearching.Click
        FindSTData()
    End Sub
End Class
