' Two button handlers rebuild the form's line grid from other dialogs. The barcode handler copies
' any non-blank grid lines into myDsBarcode's View_stcode table, whose columns come from
' SetTempBarcode's query. It then lets Frm_barcoderead edit that table and rebuilds the grid line
' by line through ShowStcode, CalcAmount and CalcTax. The condition handler shows
' Frm_seekpocondition and calls ShowPocondition, then appends and deletes rows before it
' recomputes or zeroes the totals. Both clear the shared mChkLoop flag while they rewrite rows and
' set it back to True at the end.
Imports System.Data.OleDb
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub BtnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarcode.Click
        Try
            ' mChkLoop stays False through every bulk grid edit below, and the Finally block sets
            ' it back to True whether the method returns early, fails or finishes.
            mChkLoop = False
            Dim PoRow As Integer
            Dim Int1 As Integer
            Dim Int2 As Integer
            Dim My_Row As DataRow
            Dim myStcode As String
            Dim myBarcode_read_form As Frm_barcoderead
            Dim IsNotBlank As Boolean
            Dim Mystcodequan As Decimal
            Dim Mystcodeproductmoney As Decimal
            Dim Mystcodebarcodesn As String
            IsNotBlank = False
            ' Values are read from the focused row, so the scan moves focus from the first row
            ' with MoveNext and stops at the first line whose trimmed Stcode is non-empty.
            GridView.MoveFirst()
            For PoRow = 0 To (GridView.RowCount - 1)
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    IsNotBlank = True
                    Exit For
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            myBarcode_read_form = New Frm_barcoderead()
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it; any
            ' other value keeps the form's default position.
            If myFormSize = "ORG" Then
                myBarcode_read_form.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myBarcode_read_form.StartPosition = FormStartPosition.CenterScreen
            End If
            ' With no filled line the dialog gets parameter "Y" and a visible clear-all button.
            ' Otherwise it gets "N", the button is hidden, and the current lines are preloaded
            ' into its table.
            If IsNotBlank = False Then
                SetTempBlank()
                myFormParameterStrA = "Y"
                myBarcode_read_form.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                myBarcode_read_form.BtnClearAll.Visible = False
                ' SetTempBarcode replaces myDsBarcode with a table that has the column layout the
                ' copies below write to.
                SetTempBarcode()
                GridView.MoveFirst()
                For PoRow = 0 To (GridView.RowCount - 1)
                    If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                        ' Each copied row gets an empty Stbarcode and takes Productmoney from the
                        ' grid's Cost, so the rebuild loop later reapplies that cost.
                        My_Row = myDsBarcode.Tables("View_stcode").NewRow()
                        My_Row("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                        My_Row("Stbarcode") = ""
                        My_Row("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                        My_Row("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                        My_Row("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                        My_Row("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                        My_Row("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                        ' A non-blank form-level myLocationcode overrides every copied row's own
                        ' location.
                        If Trim(myLocationcode).Length = 0 Then
                            My_Row("Locationcode") = GridView.GetFocusedRowCellValue("Locationcode")
                        Else
                            My_Row("Locationcode") = myLocationcode
                        End If
                        My_Row("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                        My_Row("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                        My_Row("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                        My_Row("SNtype") = GridView.GetFocusedRowCellValue("SNtype")
                        My_Row("Quan") = GridView.GetFocusedRowCellValue("Quan")
                        My_Row("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                        My_Row("Productmoney") = GridView.GetFocusedRowCellValue("Cost")
                        My_Row("Vatcalc") = GridView.GetFocusedRowCellValue("Vatcalc")
                        myDsBarcode.Tables("View_stcode").Rows.Add(My_Row)
                    End If
                    GridView.MoveNext()
                Next
                myBarcode_read_form.GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            End If
            myBarcode_read_form.ShowDialog(Me)
            ' An empty table after the dialog leaves the grid as it was, and Exit Sub still runs
            ' the Finally block.
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                GridView.MoveFirst()
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            mChkLoop = False
            SetTempBlank()
            Int2 = 0
            myStcode = ""
            Mystcodequan = 0
            Mystcodeproductmoney = 0
            Mystcodebarcodesn = ""
            For Int1 = 0 To (myDsBarcode.Tables("View_stcode").Rows.Count - 1)
                mChkLoop = False
                Int2 = Int2 + 1
                myStcode = myDsBarcode.Tables("View_stcode").Rows(Int1).Item("Stcode")
                Mystcodequan = myDsBarcode.Tables("View_stcode").Rows(Int1).Item("Quan")
                Mystcodeproductmoney = myDsBarcode.Tables("View_stcode").Rows(Int1).Item("Productmoney")
                Mystcodebarcodesn = myDsBarcode.Tables("View_stcode").Rows(Int1).Item("Stbarcode")
                ' Each new row is seeded with defaults (Cuttype "Y", Costtype "1", Stminus "Y",
                ' SNtype "N", Vatcalc "Y", zero amounts) before ShowStcode fills it from the code
                ' and quantity.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), Int2)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myStcode)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
                ' A scanned barcode replaces the stock code only when the row carries no price.
                ' Stbarcode "ABC123" with Productmoney 0 sends "ABC123" to ShowStcode, while the
                ' same row with Productmoney 12 keeps its Stcode.
                If Trim(Mystcodebarcodesn).Length > 0 Then
                    If Mystcodeproductmoney = 0 Then
                        myStcode = Mystcodebarcodesn
                    End If
                End If
                mChkLoop = False
                ShowStcode(myStcode, Mystcodequan)
                ' A price from the dialog overrides the looked-up cost only for codes whose first
                ' two characters differ from myDigitalscale. For example, code "1234" with
                ' Productmoney 25.50 gets Cost 25.50, and amounts and tax are recomputed for that
                ' line.
                If Not (Mid(myStcode, 1, 2) = myDigitalscale) Then
                    If Mystcodeproductmoney > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), Mystcodeproductmoney)
                        CalcAmount()
                        CalcTax()
                    End If
                End If
            Next
            ' When exactly one row results, a new row is added and the focused row is deleted
            ' before the totals are recalculated.
            If GridView.RowCount = 1 Then
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
                CalcAmount()
                CalcTax()
            End If
            mChkLoop = False
            GridView.MoveFirst()
            CalcAmount()
            CalcTax()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            Cursor.Current = Cursors.Default
            ' myConn is closed here on every path, including the early exit.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The Where clause matches only Stcode 'XXXXXBLANKXXXXX'. The aliases add Quan, Stquan and
    ''' Productmoney (from Stdcost) and Locationcode (from Locationmain), so the filled table has
    ''' every column BtnBarcode_Click writes.
    ''' </summary>
    Private Sub SetTempBarcode()
        ' myDatabasetype 0, 1 and 2 select OleDb, SQL Server client and MySQL objects; any other
        ' value leaves myConn and myAdapter as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim StrSql As String = ""
        StrSql = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        StrSql = StrSql & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        Try
            With myConn
                ' An open connection is closed first because ADO.NET does not allow
                ' ConnectionString to change while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(StrSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(StrSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(StrSql, myConn)
            End Select
            ' A fresh DataSet is created before Fill, so rows from an earlier barcode session are
            ' not carried over.
            myDsBarcode = New DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On failure the user sees the message and any existing View_stcode table is emptied,
            ' so the caller adds its copies to an empty table rather than to stale rows.
            If myDsBarcode IsNot Nothing AndAlso myDsBarcode.Tables.Contains("View_stcode") Then
                myDsBarcode.Tables("View_stcode").Rows.Clear()
            End If
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekpocondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekpocondition.Click
        Dim Int1 As Integer
        ' The condition dialog is modal and is disposed before ShowPocondition runs.
        Dim po_cond_form As New Frm_seekpocondition()
        If myFormSize = "ORG" Then po_cond_form.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then po_cond_form.StartPosition = FormStartPosition.CenterScreen
        po_cond_form.ShowDialog(Me)
        po_cond_form.Dispose()
        ShowPocondition()

        mChkLoop = False
        GridView.MoveLast()
        ' Int1 is the Item of the last row, so the appended row continues the numbering: a last
        ' Item of 7 gives the new row Item 8.
        Int1 = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), Int1 + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
        ' A second new row is added and DeleteRow is then called twice on the focused row. Totals
        ' are recomputed afterwards only if rows remain.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        GridView.DeleteRow(GridView.FocusedRowHandle)
        If (GridView.RowCount > 0) Then
            CalcAmount()
            CalcTax()
        Else
            TxtTotalamount.Value = 0D
            TxtTotalreducepercent.Value = 0D
            TxtTotalreducemoney.Value = 0D
            TxtTotalall.Value = 0D
            TxtTotaltax.Value = 0D
            TxtTotaltrade.Value = 0D
        End If
        mChkLoop = True
    End Sub
End Class
