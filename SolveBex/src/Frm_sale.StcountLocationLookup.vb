' Handles edits on the sale form's item grid. A typed unit number is looked up in Stcodecount to
' fill the row's cut factor, usage count, stock quantity and price, and then stock, cost, amount,
' promotion and tax are recalculated. Each lookup builds a fresh connection and command for the
' provider chosen by myDatabasetype: 0 is OleDb, 1 is SQL Server, 2 is MySQL. AddQueryParameter
' appends parameters to the shared myCmd, so its Parameters must be cleared before each query is
' built. The location and discount buttons open dialogs and read the results back from the shared
' myFormParameterStr fields once the dialog closes.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary

Partial Public Class Frm_sale
   Inherits System.Windows.Forms.Form

   Private Function AddQueryParameter(ByVal mName As String, ByVal mValue As Object) As String
      ' myParam is declared Object, so the property sets below are late bound and work for
      ' whichever provider command myCmd holds.
      Dim myParam As Object = myCmd.CreateParameter()
      myParam.ParameterName = "@" & mName
      myParam.Value = mValue
      myCmd.Parameters.Add(myParam)
      If myDatabasetype = 0 Then Return "?"
      Return "@" & mName
   End Function

   ''' <summary>
   ''' Fills the focused row from the unit-count record for the row's Stcode and the unit number
   ''' typed in SeekItem. mChkLoop is False while the cells are written and is restored in Finally,
   ''' even after an early exit.
   ''' </summary>
   Private Sub ShowStcount(ByVal SeekItem As String)
      Select Case myDatabasetype
         ' If myDatabasetype is outside 0 to 2, the previous connection and command objects are
         ' reused.
         Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
         Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
         Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
      End Select

      Dim mQuan As Decimal = 0
      Dim mStcode As String
      Dim mStcut As Decimal = 0
      Dim mQuery As String
      Dim myDtr As OleDbDataReader
      Dim mySqlDtr As SqlDataReader
      Dim myMySqlDtr As MySqlDataReader
      Dim mCosttype As String
      Dim mPrice As Decimal
      Dim mItem As Integer
      Dim mQuanKey As Decimal
      Dim mItemno As String
      Try
         ' Empty input returns before connecting. Non-numeric text makes CInt throw, and the Catch
         ' below shows that as a warning.
         If SeekItem.Length = 0 Then Exit Sub
         mItem = CInt(SeekItem)
         mPrice = 0 : mChkLoop = False
         With myConn
            If .State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
         End With
         mCosttype = ""
         mQuanKey = 0
         mStcode = GridView.GetFocusedRowCellValue("Stcode")
         myCmd.Parameters.Clear()
         mQuery = "Select * From Stcodecount Where Stcode =" & AddQueryParameter("Stcode", mStcode) & " "
         ' mItem has already passed through CInt, so it is concatenated as a number rather than
         ' added as a parameter.
         mQuery = mQuery & " And Stitem =" & mItem
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mQuery
            .Connection = myConn
            mySqldr = .ExecuteReader
         End With
         mQuan = GridView.GetFocusedRowCellValue("Quan")
         mySqldr.Read()
         ' When no record matches, the row is left unchanged, and mQuanKey and mPrice stay 0 for
         ' the steps below.
         If mySqldr.HasRows = True Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
            GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
            GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
            ' Stock quantity is the cut factor times the sale quantity. For example, Stcut 12 and
            ' Quan 3 gives Stquan 36, which is the value the stock check receives.
            mQuanKey = CDec(mySqldr.Item("Stcut") * mQuan)
            GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuanKey)
            ' PriceA is kept as the fallback price for type "L" below.
            mStcut = mySqldr.Item("Stcut") : mPrice = mySqldr.Item("PriceA")
            ' The price type letter picks the price column. Any letter other than A to E,
            ' including "L", leaves Price as it is here.
            If Trim(ComboArpricetype.Text) = "A" Then GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceA"))
            If Trim(ComboArpricetype.Text) = "B" Then GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceB"))
            If Trim(ComboArpricetype.Text) = "C" Then GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceC"))
            If Trim(ComboArpricetype.Text) = "D" Then GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceD"))
            If Trim(ComboArpricetype.Text) = "E" Then GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceE"))
         End If
         mySqldr.Close()

         ' Type "L" takes the price from this customer's latest sale of the item, ordered newest
         ' first by Days then Times. If there is no earlier sale it falls back to PriceA, which is
         ' 0 when no unit record was found. With no customer code, Price is not touched.
         If Trim(ComboArpricetype.Text) = "L" Then
            mItemno = TxtArcode.Text
            If Trim(mItemno).Length > 0 Then
               myCmd.Parameters.Clear()
               ' Arcode is added before Stcode to match the placeholder order, which matters for
               ' OleDb's positional "?".
               mQuery = "Select * From View_sale  Where Arcode =" & AddQueryParameter("Arcode", mItemno) & " And Stcode=" & AddQueryParameter("Stcode", mStcode) & " And Stitem = " & mItem & " Order By Days DESC,Times DESC"

               With myCmd
                  .CommandType = CommandType.Text
                  .CommandText = mQuery
                  .Connection = myConn
                  mySqldr = .ExecuteReader
               End With
               mySqldr.Read()
               If mySqldr.HasRows = True Then
                  GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("Price"))
               Else
                  GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mPrice)
               End If
               mySqldr.close()
            End If
         End If

         mCosttype = GridView.GetFocusedRowCellValue("Costtype")
         ' When myCalcStockTotal is "N", the plain stock check and cost are used. Any other value
         ' uses the StockTotal variants. Both take the quantity in stock units, not sale units.
         If myCalcStockTotal = "N" Then
            CheckQuanInStock(mQuanKey)
            CalcCost(mStcode, mStcut, mCosttype)
         Else
            CheckQuanInStockTotal(mQuanKey)
            CalcCostStockTotal(mStcode, mStcut, mCosttype)
         End If

         ' Amount, promotion and tax are recalculated in this order, after quantity, price and
         ' cost have been written.
         CalcAmount() : CalcPromotion(TxtPromotioncode.Text) : CalcTax()

         myConn.Close()
      Catch ex As Exception
         ' Errors are shown as a warning, prefixed with mErrorMsg, and the connection is closed.
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         myConn.Close()
      Finally : mChkLoop = True
      End Try
   End Sub

   ''' <summary>
   ''' Does nothing when SNShow is "N" or "F" or the row has no location code. Otherwise it passes
   ''' the row's stock code, description, usage count and cut factor to the location picker and
   ''' applies the code returned in myFormParameterStrA.
   ''' </summary>
   Private Sub RpLocationcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
      If GridView.GetFocusedRowCellValue("SNShow") = "N" Or GridView.GetFocusedRowCellValue("SNShow") = "F" Then Exit Sub
      If GridView.GetFocusedRowCellValue("Locationcode") = "" Then Exit Sub
      Dim msgFrms As New Frm_seekstlocation
      msgFrms.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
      msgFrms.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
      msgFrms.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
      msgFrms.mStcut = GridView.GetFocusedRowCellValue("Stcut")
      msgFrms.ShowDialog(Me)
      msgFrms.Dispose()
      If Trim(myFormParameterStrA).Length > 0 Then
         ShowLocationcode(myFormParameterStrA)
      End If
      KeyPreview = False
   End Sub

   ''' <summary>
   ''' Writes SeekCode into the row only if it exists in Locationcode, so an unknown code leaves the
   ''' cell unchanged. It then re-checks stock using the row's current Stquan.
   ''' </summary>
   Private Sub ShowLocationcode(ByVal SeekCode As String)
      Select Case myDatabasetype
         Case 0 : myConn = New OleDbConnection : myCmd = New OleDbCommand
         Case 1 : myConn = New SqlConnection : myCmd = New SqlCommand
         Case 2 : myConn = New MySqlConnection : myCmd = New MySqlCommand
      End Select

      Dim mQuery As String
      Dim myDtr As OleDbDataReader
      Dim mySqlDtr As SqlDataReader
      Dim myMySqlDtr As MySqlDataReader
      Dim mQuan As Decimal
      Try
         If SeekCode.Length = 0 Then Exit Sub
         With myConn
            If .State = ConnectionState.Open Then .Close()
            .ConnectionString = myStrConn
            .Open()
         End With

         myCmd.Parameters.Clear()
         mQuery = "Select * From Locationcode Where Locationcode=" & AddQueryParameter("Locationcode", SeekCode)
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mQuery
            .Connection = myConn
            mySqldr = .ExecuteReader
         End With

         mySqldr.Read()
         If mySqldr.HasRows = True Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
         End If
         mySqldr.Close()

         mQuan = GridView.GetFocusedRowCellValue("Stquan")
         If myCalcStockTotal = "N" Then
            CheckQuanInStock(mQuan)
         Else
            CheckQuanInStockTotal(mQuan)
         End If
         myConn.Close()
      Catch ex As Exception
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
         myConn.Close()
      End Try
   End Sub

   ''' <summary>
   ''' Opens the item discount dialog. It is prefilled with the percent when that is positive,
   ''' otherwise with the money amount, and myFormParameterStrC marks the mode. The dialog also gets
   ''' the line gross, so Price 50 and Quan 2 gives TxtAmount 100.
   ''' </summary>
   Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
      Dim msgFrms As New Frm_calcreduce
      msgFrms.Location = New System.Drawing.Point(159, 101)
      If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
         msgFrms.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
         myFormParameterStrC = "%"
      Else
         msgFrms.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
         myFormParameterStrC = "$"
      End If
      msgFrms.TxtAmount.Value = GridView.GetFocusedRowCellValue("Price") * GridView.GetFocusedRowCellValue("Quan")
      msgFrms.ShowDialog(Me)
      msgFrms.Dispose()
      mChkLoop = False
      ' In percent mode, A holds the money discount and B the percent. Blank values become "0" so
      ' that CDec does not throw.
      If myFormParameterStrC = "%" Then
         If myFormParameterStrA = "" Then myFormParameterStrA = "0"
         If myFormParameterStrB = "" Then myFormParameterStrB = "0"
         GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
         GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
      End If
      ' In money mode, only the amount is kept and the percent is zeroed.
      If myFormParameterStrC = "$" Then
         If myFormParameterStrA = "" Then myFormParameterStrA = "0"
         GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
         GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
      End If
      ' If the dialog returns an empty mode, the flags are restored and nothing is recalculated.
      If myFormParameterStrC = "" Then mChkLoop = True : KeyPreview = False : Exit Sub
      CalcAmount() : CalcPromotion(TxtPromotioncode.Text) : CalcTax()
      mChkLoop = True : KeyPreview = False
   End Sub

   ''' <summary>
   ''' Tax type index 2 swaps which print-type combo is visible. Promotion and tax are recomputed
   ''' for the new tax type, but the amount is not.
   ''' </summary>
   Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
      If ComboTaxtype.SelectedIndex = 2 Then
         ComboPrinttaxtype.Visible = False
         ComboPrinttemptype.Visible = True
      Else
         ComboPrinttaxtype.Visible = True
         ComboPrinttemptype.Visible = False
      End If
      CalcPromotion(TxtPromotioncode.Text)
      CalcTax()
   End Sub

End Class
