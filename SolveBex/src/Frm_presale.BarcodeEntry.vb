' Runs the barcode-entry step of the presale form. It copies the grid's filled item rows into the
' `View_stcode` table of `myDsBarcode`, then opens the `Frm_barcoderead` dialog on that table, or
' on an empty start when the grid holds no items. After the dialog closes, the grid is rebuilt
' from whatever the table then holds, and totals are recalculated. `SetTempBarcode` builds that
' table from the database through the shared `myConn` and `myAdapter`. It must run before rows are
' added, because it replaces `myDsBarcode`. `mChkLoop` is held False during the work and set back
' to True in every exit path.
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    Private Sub BtnBarcode_Click(sender As Object, e As EventArgs) Handles BtnBarcode.Click
        Try
            ' `mChkLoop` stays False while rows are rewritten. The Finally block resets it to True
            ' whether or not an error occurs.
            mChkLoop = False
            Dim mDataFill As Boolean = False
            ' Focus is walked one row at a time and stops at the first row whose trimmed `Stcode`
            ' is not empty. For rows blank, blank, `A01`, the loop stops on the third row with
            ' `mDataFill` True.
            GridView.MoveFirst()
            For mRow As Integer = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mDataFill = True
                    Exit For
                Else
                    GridView.MoveNext()
                End If
            Next
            ' Focus goes back to the top so the later copy loop starts at the first row.
            GridView.MoveFirst()
            Dim mDialog As New Frm_barcoderead
            ' An `ORG` layout places the dialog at the stored screen coordinates and an `FHD`
            ' layout centres it. Any other value leaves the dialog's default position.
            If myFormSize = "ORG" Then
                mDialog.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mDialog.StartPosition = FormStartPosition.CenterScreen
            End If

            ' With no items, the dialog opens with its clear-all button shown and the parameter
            ' `Y`. Otherwise the parameter is `N`, clear-all is hidden and the existing items are
            ' preloaded.
            If mDataFill = False Then
                SetTempBlank()
                myFormParameterStrA = "Y"
                mDialog.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                mDialog.BtnClearAll.Visible = False
                ' This call replaces `myDsBarcode` with a new `DataSet`, so it has to come before
                ' the rows below are added, or they would be lost.
                SetTempBarcode()

                GridView.MoveFirst()
                ' Every grid row is visited, but only rows with a stock code are copied. The
                ' grid's `Price` becomes `Productmoney`.
                For mRow As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                        Dim rowBarcode As DataRow = myDsBarcode.Tables("View_stcode").NewRow
                        rowBarcode("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                        ' The barcode is left empty, so after the dialog these rows are looked up
                        ' by their stock code, not by a barcode.
                        rowBarcode("Stbarcode") = ""
                        rowBarcode("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                        rowBarcode("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                        rowBarcode("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                        rowBarcode("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                        rowBarcode("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                        ' A non-blank form-wide `myLocationcode` overrides each row's own
                        ' location.
                        If Trim(myLocationcode).Length = 0 Then
                            rowBarcode("Locationcode") = GridView.GetFocusedRowCellValue("Locationcode")
                        Else
                            rowBarcode("Locationcode") = myLocationcode
                        End If
                        rowBarcode("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                        rowBarcode("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                        rowBarcode("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                        rowBarcode("SNtype") = GridView.GetFocusedRowCellValue("SNtype")

                        rowBarcode("Quan") = GridView.GetFocusedRowCellValue("Quan")
                        rowBarcode("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                        rowBarcode("Productmoney") = GridView.GetFocusedRowCellValue("Price")
                        rowBarcode("Vatcalc") = GridView.GetFocusedRowCellValue("Vatcalc")

                        myDsBarcode.Tables("View_stcode").Rows.Add(rowBarcode)
                    End If

                    GridView.MoveNext()
                Next

                ' The dialog grid is bound to this same table, so what the dialog leaves in it is
                ' read back below.
                mDialog.GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            End If

            ' The dialog is modal, so the rebuild below starts only after it closes.
            mDialog.ShowDialog(Me)

            '//ถ้ากดยกเลิกแล้วเอาข้อมูลเด็ดขาด เอาข้อมูลมาแสดงใหม่
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                GridView.MoveFirst()
                Exit Try
            End If

            '//ถ้ากดOK
            Cursor.Current = Cursors.WaitCursor
            ' From here each table row becomes a new grid row, numbered from 1 through `mItem`.
            SetTempBlank()
            Dim mItem As Integer = 0
            Dim mStcode As String = ""
            Dim mQuan As Decimal = 0
            Dim mProductmoney As Decimal = 0
            Dim mBarcode As String = ""
            For mRow As Integer = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1

                mChkLoop = False
                mItem = mItem + 1
                mStcode = myDsBarcode.Tables("View_stcode").Rows(mRow).Item("Stcode")
                mQuan = myDsBarcode.Tables("View_stcode").Rows(mRow).Item("Quan")
                mProductmoney = myDsBarcode.Tables("View_stcode").Rows(mRow).Item("Productmoney")
                mBarcode = myDsBarcode.Tables("View_stcode").Rows(mRow).Item("Stbarcode")

                ' The new row is first filled with defaults. `ShowStcode` then works on this
                ' focused row.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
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
                GridView.SetFocusedRowCellValue(GridView.Columns("Saleacc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
                ' A row that has a barcode and a zero `Productmoney` is looked up by its barcode
                ' instead of its stock code. For example, `Stcode` `A01` with barcode `B1` and
                ' money 0 passes `B1`; with money 25 it passes `A01`.
                If Trim(mBarcode).Length > 0 Then
                    If mProductmoney = 0 Then
                        mStcode = mBarcode
                    End If
                End If

                mChkLoop = False
                Call ShowStcode(mStcode, mQuan)

                ' Only codes whose first two characters differ from `myDigitalscale` get their
                ' price overridden, and only when `Productmoney` is above zero. The override is
                ' followed by amount and tax recalculation for that row.
                If Not Mid(mStcode, 1, 2) = myDigitalscale Then
                    If mProductmoney > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mProductmoney)
                        Call CalcAmount()
                        Call CalcTax()
                    End If
                End If
            Next
            If GridView.RowCount = 1 Then
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
                Call CalcAmount()
                Call CalcTax()
            End If
            ' The final totals are computed in order: amount, then the promotion for the code in
            ' `TxtPromotioncode`, then tax.
            GridView.MoveFirst()
            mChkLoop = False
            Call CalcAmount()
            Call CalcPromotion(TxtPromotioncode.Text)
            Call CalcTax()
        Catch ex As Exception
            ' Errors from `SetTempBarcode` also arrive here, because that method rethrows after
            ' showing its own message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            Cursor.Current = Cursors.Default
            ' `myConn` is a shared field, so it is closed here on every path.
            myConn.Close()
        End Try
    End Sub

    Private Sub SetTempBarcode()
        ' `myDatabasetype` selects the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any
        ' other value leaves `myConn` and `myAdapter` as they were before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mSql As String = ""
        ' `Stdcost` is aliased three times and `Locationmain` once. This gives the table `Quan`,
        ' `Stquan`, `Productmoney` and `Locationcode` columns next to the view's own columns. The
        ' `Where` filters on a fixed placeholder stock code.
        mSql = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        mSql = mSql & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        Try
            With myConn
                ' An open connection is closed before its connection string is reassigned and it
                ' is reopened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' A new `DataSet` is created on each call, so any rows from an earlier call are
            ' dropped.
            myDsBarcode = New DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rethrowing makes the caller's Try stop before the dialog opens.
            Throw
        Finally
            myConn.Close()
        End Try
    End Sub
End Class
