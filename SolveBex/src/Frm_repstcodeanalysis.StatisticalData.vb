' Computes three stock summary figures for the form: total remaining quantity, total remaining
' cost and average cost per unit, across every stock item whose Cuttype is not 'N'. The single
' routine opens a connection of the configured provider type and loads the item list. For each
' item it reads an opening balance from Stcoderemain and sums Stcard movements dated from the day
' after myStdayprocess up to now. It then blends these into a per-item average cost and adds the
' item to running totals. It relies on form-level myConn, myAdapter, myCmd and mySqldr, so each
' reader must be closed before the next command runs on that connection.
Imports System
Imports System.Data
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports MySql.Data

Partial Public Class Frm_repstcodeanalysis
    Inherits System.Windows.Forms.Form

    '----------------------------- Statistical Data --------------------------------
    Private Sub StatisticalData()


        ' All the work sits in the Else branch, so the figures are only computed while all three
        ' boxes still read "0"; once filled, later calls leave them untouched.
        If (TxtTotalremain.Text <> "0" Or _
            TxtTotalcost.Text <> "0" Or _
            TxtAveragecost.Text <> "0") Then
        Else
            ' Values 0, 1 and 2 select OleDb, SqlClient and MySql; any other value leaves myConn
            ' as it already was.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                Case 1
                    myConn = New SqlClient.SqlConnection
                Case 2
                    myConn = New MySqlClient.MySqlConnection
            End Select


            Dim myrpt As New Stimulsoft.Report.StiReport
            Dim mySql As String = ""
            Dim myStcodemaindataset As DataSet
            Dim myStcodemaindataset2 As DataSet
            Dim mStdayprocess As DateTime
            Dim i As Integer
            Dim mInQuan, mOutQuan As Decimal
            Dim mBalQuan As Decimal
            Dim mAveCost, mPurcost As Decimal
            Dim mEchCost, mBalCost As Decimal
            Dim mTotalstock, mTotalstockcost As Decimal
            Dim mTotalremain, mTotalcost As Decimal

            Try

                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                With myConn
                    ' Closing first lets the routine reuse a connection left open elsewhere before
                    ' its connection string is reassigned.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' Returns Stcode, Stdes, Stcount and several Stdcost columns under aliases, and
                ' only for rows whose code equals that literal.
                mySql = "Select Stcode, Stdes, Stcount, Stdcost As Stremain, Stdcost As Instock, Stdcost As Outstock,  Stdcost As Remain,"
                mySql = mySql & " Stdcost As Quan, Stdcost As Cost, Stdcost As Total "
                mySql = mySql & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                myStcodemaindataset2 = New DataSet
                myAdapter.Fill(myStcodemaindataset2, "Stcodemain")

                ' Each row returned here drives one pass of the loop below, in Stcode order.
                mySql = "Select * From Stcodemain Where Cuttype<>'N' Order by Stcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                myStcodemaindataset = New DataSet
                myAdapter.Fill(myStcodemaindataset, "Stcodemain")


                ' Movements are counted from the day after myStdayprocess, while Stcoderemain
                ' supplies the balance up to that point.
                mStdayprocess = DateAdd(DateInterval.Day, 1, myStdayprocess)

                mTotalremain = 0
                mTotalcost = 0
                mEchCost = 0


                For i = 0 To myStcodemaindataset.Tables("Stcodemain").Rows.Count - 1

                    ' Reset per item so a missing or NULL sum counts as zero instead of carrying
                    ' over from the previous item.
                    mInQuan = 0
                    mOutQuan = 0
                    mBalCost = 0
                    mAveCost = 0
                    mBalQuan = 0
                    mTotalstock = 0
                    mTotalstockcost = 0
                    mPurcost = 0
                    '---------------- Stock to first day --------------------'
                    mySql = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    ' Single quotes in the code are doubled so the value stays inside the SQL
                    ' string literal.
                    mySql = mySql & "From Stcoderemain Where Stcode ='" & Replace(myStcodemaindataset.Tables("Stcodemain").Rows(i)("Stcode").ToString(), "'", "''") & "' "
                    ' When working by branch, both the opening balance and the movements are
                    ' limited to the current location.
                    If myWorkBranch = "Y" Then
                        mySql = mySql & " And Locationcode = '" & Replace(myLocationcode, "'", "''") & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' An aggregate query without GROUP BY yields one row even when nothing
                    ' matches, with NULL sums, which the IsDBNull checks turn into zeros.
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        If Not (IsDBNull(mySqldr.Item("ChkStremain"))) Then
                            mTotalstock = mySqldr.Item("ChkStremain")
                        End If
                        If Not (IsDBNull(mySqldr.Item("ChkStremaincost"))) Then
                            mTotalstockcost = mySqldr.Item("ChkStremaincost")
                        End If
                        If Not (IsDBNull(mySqldr.Item("ChkStremainsumcost"))) Then
                            mPurcost = mySqldr.Item("ChkStremainsumcost")
                        End If
                    End If
                    ' The reader must be closed before myCmd runs the next query on the same
                    ' connection.
                    mySqldr.close()

                    '---------------------------- Instock and Outstock ------------------------'
                    mySql = "Select Sum(Instock) As Instocks, Sum(Insumcost) As Insumcosts, Sum(Outstock) As Outstocks From Stcard "
                    ' BETWEEN includes both the day after the process day and today.
                    mySql = mySql & " Where Days Between " & SeekDate(mStdayprocess) & " And " & SeekDate(Date.Now) & " "
                    mySql = mySql & " And Stcode ='" & Replace(myStcodemaindataset.Tables("Stcodemain").Rows(i)("Stcode").ToString(), "'", "''") & "' "
                    If myWorkBranch = "Y" Then
                        mySql = mySql & " And Locationcode = '" & Replace(myLocationcode, "'", "''") & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()

                    If mySqldr.HasRows = True Then
                        If Not (IsDBNull(mySqldr.Item("Instocks"))) Then
                            mInQuan = mySqldr.Item("Instocks")
                        End If
                        If Not (IsDBNull(mySqldr.Item("Insumcosts"))) Then
                            ' mBalCost briefly holds the incoming cost sum and gets the opening
                            ' cost added below.
                            mBalCost = mySqldr.Item("Insumcosts")
                        End If
                        If Not (IsDBNull(mySqldr.Item("Outstocks"))) Then
                            mOutQuan = mySqldr.Item("Outstocks")
                        End If
                    End If
                    mySqldr.Close()

                    ' Balance quantity is opening stock plus receipts, before any issues are taken
                    ' out.
                    mBalQuan = mInQuan + mTotalstock
                    mBalCost = mBalCost + mPurcost

                    '-------------------- Cal Average Cost ---------------------'
                    If mBalQuan > 0 Then
                        ' Weighted average: opening 10 units costing 100 plus 30 received costing
                        ' 500 gives 600 / 40 = 15. The guard leaves the average at zero instead of
                        ' dividing by zero.
                        mAveCost = mBalCost / mBalQuan
                    End If

                    '------------------- Stock Remain ---------------------'
                    If myStcodemaindataset.Tables("Stcodemain").Rows(i)("Costtype") = "1" Then
                        ' Costtype "1" replaces the average with the item's standard cost, "3"
                        ' forces zero cost, and any other type keeps the weighted average.
                        mAveCost = myStcodemaindataset.Tables("Stcodemain").Rows(i)("Stdcost")
                    ElseIf myStcodemaindataset.Tables("Stcodemain").Rows(i)("Costtype") = "3" Then
                        mAveCost = 0
                    End If

                    ' Items with zero or negative stock on hand add nothing to either total.
                    If (mInQuan + mTotalstock) - mOutQuan > 0 Then

                        ' Format rounds to two decimals and returns text, which CDbl parses back
                        ' under the current culture. With 30 in, 25 out and 10 opening, this adds
                        ' 5.00 + 10 = 15.
                        mTotalremain = mTotalremain + CDbl(Format(mInQuan - mOutQuan, "##,###,###.00") + mTotalstock)
                        ' Cost uses the rounded average times the rounded quantity on hand: 15.00
                        ' × (40 − 25) = 225.
                        mTotalcost = mTotalcost + (CDbl(Format(mAveCost, "##,###,###.00")) * CDbl(Format(mBalQuan - mOutQuan, "##,###,###.00")))

                    End If
                Next

                ' "N2" shows thousands separators and two decimals in the current culture.
                TxtTotalremain.Text = mTotalremain.ToString("N2")
                TxtTotalcost.Text = mTotalcost.ToString("N2")
                ' Average cost per unit is total cost over total quantity, e.g. 225 / 15 = 15.00.
                ' With no positive stock it shows zero instead of dividing by zero.
                If mTotalremain > 0 Then
                    TxtAveragecost.Text = (mTotalcost / mTotalremain).ToString("N2")
                Else
                    TxtAveragecost.Text = 0.ToString("N2")
                End If

            Catch ex As Exception
                ' Any failure in the connection, the queries or the conversions lands here and is
                ' shown with the mErrorMsg prefix, leaving the boxes at their previous values.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                ' Runs on success and on failure alike, so the wait cursor is always cleared and
                ' the connection released.
                Cursor.Current = System.Windows.Forms.Cursors.Default
                myConn.Close()
            End Try
        End If
    End Sub

End Class
