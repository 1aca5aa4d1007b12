' Fills in the focused row of a presale grid and keeps the form's totals up to date. ShowStcount
' looks up a stock item's unit record. It copies the cut, count, stock quantity and the price for
' the chosen price type into the row. It then runs cost, amount, promotion and tax calculation in
' that order. The lookup-button handlers open dialogs and, after each dialog closes, read its
' answer from the shared myFormParameterStr fields. The Leave and selection handlers rerun
' promotion and then tax, and ShowArdeposit loads a deposit document's total before doing the same
' recalculation.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    Private Sub ShowStcount(ByVal SeekCode As String)
        ' The provider is chosen by myDatabasetype: 0 uses OleDb, 1 uses SqlClient and 2 uses
        ' MySQL. Any other value leaves myConn and myCmd as they already were.
        Select Case myDatabasetype
            Case 0 'MSAcess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'MSSQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim Quan As Decimal = 0
        Dim Stcode As String
        Dim Stitemquan As Decimal = 0
        Dim Strsql As String
        Dim mySqlAdp As OleDbDataReader
        Dim mySqlAdp2 As SqlDataReader
        Dim mySqlAdp3 As MySqlDataReader
        Dim Costtype As String
        Try
            ' SeekCode only decides whether the lookup runs. The query itself uses the focused
            ' row's Stcode and the unit held in myFormParameterStrA. An early exit here still runs
            ' the Finally block.
            If SeekCode.Length = 0 Then
                Exit Sub
            End If
            ' mChkLoop stays False while the row is being rewritten. The Finally block sets it
            ' back to True on every exit, including errors.
            mChkLoop = False
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Costtype = ""
            Stcode = GridView.GetFocusedRowCellValue("Stcode")

            'Stcount
            Strsql = "Select * From Stcodecount Where Stcode = @Stcode"
            ' The unit is matched against myFormParameterStrA, so the caller must set that shared
            ' field before calling.
            Strsql = Strsql & " And Stitem = @Stitem"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strsql
                .Connection = myConn
                .Parameters.AddWithValue("@Stcode", Stcode)
                .Parameters.AddWithValue("@Stitem", myFormParameterStrA)
                mySqldr = .ExecuteReader
            End With

            ' Quan is read from the row so that Stquan can be set to Stcut times Quan. For
            ' example, Stcut 12 and Quan 3 give Stquan 36.
            Quan = GridView.GetFocusedRowCellValue("Quan")
            ' Only the first matching record is used. If nothing matches, the row keeps its old
            ' values and Stitemquan stays 0 when it is passed to the cost calculation.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * Quan)


                Stitemquan = mySqldr.Item("Stcut")
                'price
                If Trim(ComboArpricetype.Text) = "A" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceA"))
                End If
                If Trim(ComboArpricetype.Text) = "B" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceB"))
                End If
                If Trim(ComboArpricetype.Text) = "C" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceC"))
                End If
                If Trim(ComboArpricetype.Text) = "D" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceD"))
                End If
                If Trim(ComboArpricetype.Text) = "E" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mySqldr.Item("PriceE"))
                End If

            End If
            mySqldr.Close()

            ' Cost is calculated after the reader is closed. If myCalcStockTotal is "N", CalcCost
            ' is used; any other value uses CalcCostStockTotal. Amount, promotion and tax are then
            ' recalculated in that order.
            Costtype = GridView.GetFocusedRowCellValue("Costtype")
            If myCalcStockTotal = "N" Then
                CalcCost(Stcode, Stitemquan, Costtype)
            Else
                CalcCostStockTotal(Stcode, Stitemquan, Costtype)
            End If

            CalcAmount()
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' The location dialog is given the row's item code, description, count and cut. It returns the
    ''' chosen location through myFormParameterStrA, and a blank value means nothing was picked.
    ''' </summary>
    Private Sub RpLocationcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        Dim f As New Frm_seekstlocation
        f.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        f.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        f.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
        f.mStcut = GridView.GetFocusedRowCellValue("Stcut")
        f.ShowDialog(Me)
        f.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowLocationcode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' The Locationcode cell is written only when the code is found, so an unknown code leaves the
    ''' cell as it was.
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0 'MSAcess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'MSSQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim Strsql As String
        Dim mySqlAdp As OleDbDataReader
        Dim mySqlAdp2 As SqlDataReader
        Dim mySqlAdp3 As MySqlDataReader
        Try
            If SeekCode.Length = 0 Then
                Exit Sub
            End If
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Strsql = "Select * From Locationcode Where Locationcode = @Locationcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strsql
                .Connection = myConn
                .Parameters.AddWithValue("@Locationcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The reduce dialog is seeded from the row. If Reduceitempercent is above zero, it shows the
    ''' percent and passes "%" through myFormParameterStrC. Otherwise it shows the money amount and
    ''' passes "$".
    ''' </summary>
    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim f As New Frm_calcreduce
        f.Location = New Point(159, 101)
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            f.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            f.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        ' The base amount is Price times Quan. For example, a price of 50 and a quantity of 4 give
        ' 200.
        f.TxtAmount.Value = GridView.GetFocusedRowCellValue("Price") * GridView.GetFocusedRowCellValue("Quan")
        f.ShowDialog(Me)
        f.Dispose()
        ' The dialog returns the money amount in myFormParameterStrA and the percent in
        ' myFormParameterStrB. Both go through CDec, so B must hold a number whenever A is not
        ' empty.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        Me.KeyPreview = False
    End Sub

    Private Sub TxtTotaldeposit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotaldeposit.Leave
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    ''' <summary>
    ''' When there is no promotion code, a typed promotion total is reset to 0 and only tax is
    ''' recalculated. When a code is present, the typed value is kept.
    ''' </summary>
    Private Sub TxtTotalpromotion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalpromotion.Leave
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            TxtTotalpromotion.Value = 0
            CalcTax()
        End If
    End Sub

    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub TxtTotalreducepercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        ' The reduce money is (Totalamount + Totalnovat) times the percent divided by 100. For
        ' example, (900 + 100) × 5 / 100 gives 50. Promotion and tax are then recalculated from
        ' that.
        TxtTotalreducemoney.Value = (TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value / 100
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub TxtTotalreducemoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        CalcPromotion(TxtPromotioncode.Text)
        CalcTax()
    End Sub

    Private Sub BtnSeekDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekDeposit.Click
        Dim f As New Frm_seekardeposit
        ' With "ORG" the dialog is placed at myScreenX, myScreenY; with "FHD" it is centred on
        ' screen. Any other setting keeps the dialog's own start position.
        If myFormSize = "ORG" Then
            f.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            f.StartPosition = FormStartPosition.CenterScreen
        End If
        f.ShowDialog(Me)
        f.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArdeposit(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box looks up the typed deposit number. A blank box clears the deposit total.
    ''' </summary>
    Private Sub TxtRefdeposit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRefdeposit.Leave
        ShowArdeposit(TxtRefdeposit.Text)
    End Sub

    Private Sub ShowArdeposit(ByVal SeekCode As String)
        Dim Strsql As String
        Dim mySqlAdp As OleDbDataReader
        Dim mySqlAdp2 As SqlDataReader
        Dim mySqlAdp3 As MySqlDataReader
        ' A blank code sets the deposit to 0 and recalculates promotion and tax without opening a
        ' connection. CalcAmount is not run on this path.
        If Trim(SeekCode).Length = 0 Then
            TxtTotaldeposit.Value = 0
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0 'MSAcess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'MSSQL
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Strsql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Strsql = "Select * From Ardeposithead Where Docno = @Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strsql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A number that is not found leaves the typed text and the previous deposit total in
            ' place. Amount, promotion and tax are still recalculated.
            If mySqldr.HasRows = True Then
                ' The box is overwritten with the Docno as it is stored in Ardeposithead.
                TxtRefdeposit.Text = mySqldr.Item("Docno")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
            End If
            mySqldr.Close()
            myConn.Close()
            CalcAmount()
            CalcPromotion(TxtPromotioncode.Text)
            CalcTax()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

End Class
