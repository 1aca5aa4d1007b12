' Handles cost and amount recalculation for the focused row of an entry grid. CalcCost opens a
' connection for the configured provider and picks a per-unit cost by cost-type code. It then
' scales that cost by the row's Stcut and writes it to the Cost cell. GridView_CellValueChanged
' reacts to edits of Quan, Price and Reduceitemmoney by recomputing stock quantity, amount and tax
' through helper routines. Both methods share the myConn, myCmd and mySQLDR fields, so each reader
' is closed before the next command runs on the connection.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb

Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Cost type "1" takes Stdcost from Stcodemain. Type "2" takes a weighted average of the
    ''' remaining balance plus stock-card receipts. Type "3", or any other code, gives zero. A blank
    ''' code exits without touching Cost. mQuan only has to be positive and never enters the
    ''' arithmetic.
    ''' </summary>
    Private Sub CalcCost(ByVal mStcode As String, ByVal mQuan As Decimal, ByVal mStcosttype As String)
        If Trim(mStcode).Length = 0 Then Exit Sub

        Dim xStr As String = ""
        Dim i As Decimal = 0

        ' The connection and command are recreated on each call to match the provider. If
        ' myDatabasetype matches none of the three cases, the previous objects stay in use.
        Select Case myDatabasetype
            Case GConn.OleDb
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case GConn.SQL
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case GConn.MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim mParam As String = "@Stcode"
        ' OleDb uses positional "?" markers and binds by position, so the "@Stcode" name given to
        ' AddWithValue matters only for the named providers.
        If myDatabasetype = GConn.OleDb Then mParam = "?"

        Try
            With myConn
                ' A ConnectionString cannot be changed while the connection is open, so any open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mADate As DateTime
            Dim mStremain As Decimal
            Dim mStremaincost As Decimal
            Dim mStremainsumcost As Decimal

            Dim mInstock As Decimal
            Dim mIncost As Decimal
            Dim mInsumcost As Decimal

            Dim mSumquan As Decimal
            Dim mCost As Decimal
            Dim mStquan As Decimal
            Dim mStcut As Decimal

            ' If Stcodemain has no row for the code, the current time serves as the processing
            ' date.
            mADate = Date.Now()
            mStremain = 0
            mStremaincost = 0
            mStremainsumcost = 0
            mInstock = 0
            mIncost = 0
            mInsumcost = 0
            mSumquan = 0
            mCost = 0
            mStquan = 0
            mStcut = 0
            ' Stcut multiplies the per-unit cost when the Cost cell is written.
            mStcut = GridView.GetFocusedRowCellValue("Stcut")

            If mQuan > 0 Then

                If mStcosttype = "1" Then

                    xStr = "Select * From Stcodemain Where Stcode = " & mParam & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySQLDR = .ExecuteReader()
                    End With

                    ' Only the first matching row is read.
                    mySQLDR.Read()
                    If mySQLDR.HasRows = True Then
                        mStquan = mySQLDR.Item("Stdcost")
                    Else
                        mStquan = 0
                    End If
                    mySQLDR.close()

                End If

                If mStcosttype = "2" Then

                    xStr = "Select * From Stcodemain Where Stcode = " & mParam & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySQLDR = .ExecuteReader()
                    End With

                    mySQLDR.Read()
                    If mySQLDR.HasRows = True Then
                        ' Stdayprocess marks the last processed day. Receipts are counted from the
                        ' following day onward.
                        mADate = mySQLDR.Item("Stdayprocess")
                    End If
                    mySQLDR.close()


                    ' Sum returns DBNull when no rows match, so the IsDBNull guards below leave
                    ' the totals at zero.
                    xStr = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                    xStr = xStr & "From Stcoderemain Where Stcode = " & mParam & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySQLDR = .ExecuteReader()
                    End With
                    mySQLDR.Read()
                    If mySQLDR.HasRows = True Then
                        If Not IsDBNull(mySQLDR.Item("ChkStremain")) Then mStremain = mySQLDR.Item("ChkStremain")
                        If Not IsDBNull(mySQLDR.Item("ChkStremaincost")) Then mStremaincost = mySQLDR.Item("ChkStremaincost")
                        If Not IsDBNull(mySQLDR.Item("ChkStremainsumcost")) Then mStremainsumcost = mySQLDR.Item("ChkStremainsumcost")
                    End If
                    mySQLDR.close()

                    ' For example, if Stdayprocess is the 10th, receipts from the 11th through the
                    ' TxtDays date are included. Between includes both ends.
                    Dim mADate2 As DateTime = DateAdd(DateInterval.Day, 1, mADate)

                    xStr = "Select Sum(Instock) As Instocks, Sum(Incost) As Incosts, Sum(Insumcost) As Insumcosts "
                    xStr = xStr & " From Stcard Where Stcode = " & mParam & " "
                    xStr = xStr & " And Days Between " & SeekDate(mADate2) & " And " & SeekDate(TxtDays.DateTime) & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", mStcode)
                        mySQLDR = .ExecuteReader()
                    End With
                    mySQLDR.Read()
                    If mySQLDR.HasRows = True Then
                        If Not IsDBNull(mySQLDR.Item("Instocks")) Then mInstock = mySQLDR.Item("Instocks")
                        If Not IsDBNull(mySQLDR.Item("Incosts")) Then mIncost = mySQLDR.Item("Incosts")
                        If Not IsDBNull(mySQLDR.Item("Insumcosts")) Then mInsumcost = mySQLDR.Item("Insumcosts")
                    End If
                    mySQLDR.close()

                    ' Only the sum-cost columns enter the average. For example, 10 units remaining
                    ' worth 500 plus 5 received worth 400 gives 900 / 15 = 60 per unit.
                    mSumquan = mStremain + mInstock
                    mCost = mStremainsumcost + mInsumcost

                    ' When the total quantity is zero, mStquan stays 0 and Cost becomes 0, which
                    ' avoids dividing by zero.
                    If mSumquan > 0 Then mStquan = mCost / mSumquan

                End If
                If mStcosttype = "3" Then
                    mStquan = 0
                End If


            End If



            ' For example, a unit cost of 60 with Stcut 12 passes 720 to ConV2Unit. A cost that is
            ' zero or negative writes 0.0 instead.
            If mStquan > 0 Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), ConV2Unit(mStquan * mStcut))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
            End If

        Catch ex As Exception
            ' On error the message is shown and Cost keeps whatever value it had before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The connection is closed whether the queries succeed or fail.
            If myConn IsNot Nothing Then myConn.Close()
        End Try
    End Sub

    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        ' When mChkLoop is False, no edit causes any recalculation.
        If mChkLoop = True Then
            Dim xQuan As Decimal
            Dim xCalc1 As Decimal
            Dim xCalc2 As Decimal

            If e.Column.Name = "Quan" Then
                Dim tQuan As Decimal
                Dim i As Integer

                tQuan = 0
                xCalc1 = 0

                ' For serial-numbered items, Quan must equal the number of rows in the mySN table
                ' with the same Item.
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                        If myDataset.Tables("mySN").Rows(i)("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            tQuan = tQuan + 1
                        End If
                    Next

                    ' On a mismatch, Quan is reset to the serial count and Amount is zeroed. Tax
                    ' is recomputed and the stock-quantity steps are skipped.
                    If tQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), tQuan)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                        CalcTax()
                        Exit Sub
                    End If
                End If

                ' Stquan is the entered quantity times Stcut. For example, 3 × 12 = 36, and that
                ' figure is also what CheckQuanInStock receives.
                xQuan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), xQuan)
                CalcAmountQuan()
                CalcTax()
                CheckQuanInStock(xQuan)
            End If

            ' A price change recomputes the amount from price and then the tax.
            If e.Column.Name = "Price" Then
                xCalc2 = GridView.GetFocusedRowCellValue("Oldquan")
                CalcAmountPrice()
                CalcTax()
            End If

            ' Changing the reduction amount follows the same price-based recomputation as a price
            ' edit.
            If e.Column.Name = "Reduceitemmoney" Then
                CalcAmountPrice()
                CalcTax()
            End If
        End If

    End Sub

End Class
