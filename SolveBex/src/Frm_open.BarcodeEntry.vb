' Runs the Frm_barcoderead dialog from the Frm_open form and rebuilds the item grid from what it
' returns. BtnBarcode_Click copies the grid's stock rows into the View_stcode table of
' myDsBarcode, which SetTempBarcode creates, and opens the dialog modally. Afterwards it refills
' the grid from whatever rows that table then holds. The shared fields myConn, myAdapter and
' myDsBarcode carry the connection and data between these methods and the dialog. mChkLoop stays
' False during the rebuild and is set back to True when the handler ends. BtnExport_Click passes
' the document number to Exportdata.
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns

Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting

Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraLayout
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient


Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports CrystalDecisions.CrystalReports.Engine
Imports Stimulsoft.Report
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils.Drawing
Imports Stimulsoft.Report.Dictionary
Imports Microsoft.Office.Interop


Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

#Region "Grid"

#End Region

    Private Sub BtnBarcode_Click(sender As Object, e As System.EventArgs) Handles BtnBarcode.Click
        Try
            ' mTra becomes True as soon as any grid row has a non-blank Stcode; the scan walks the
            ' grid by moving focus, so focus is reset to the first row afterwards.
            Dim mTra As Boolean = False
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mTra = True
                    Exit For
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()
            Dim frm As Frm_barcoderead = New Frm_barcoderead
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it; any
            ' other size value leaves the form's default position.
            If myFormSize = "ORG" Then
                frm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frm.StartPosition = FormStartPosition.CenterScreen
            End If

            ' An empty grid starts the dialog from the blank and SN tables with parameter "Y" and
            ' the Clear All button shown. Otherwise the dialog gets "N", no Clear All, and a
            ' View_stcode table already holding the current rows.
            If mTra = False Then
                SetTempBlank()
                SetTempSN()
                myFormParameterStrA = "Y"
                frm.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                frm.BtnClearAll.Visible = False
                SetTempBarcode()
                Dim newRow As DataRow
                GridView.MoveFirst()
                For i = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                        newRow = myDsBarcode.Tables("View_stcode").NewRow
                        newRow.Item("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                        newRow.Item("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                        newRow.Item("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                        newRow.Item("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                        newRow.Item("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                        newRow.Item("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                        ' A non-blank myLocationcode overrides each row's own Locationcode, so all
                        ' copied rows share that location.
                        If Trim(myLocationcode).Length = 0 Then
                            newRow.Item("Locationcode") = GridView.GetFocusedRowCellValue("Locationcode")
                        Else
                            newRow.Item("Locationcode") = myLocationcode
                        End If
                        newRow.Item("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                        newRow.Item("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                        newRow.Item("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                        newRow.Item("SNtype") = GridView.GetFocusedRowCellValue("SNtype")
                        newRow.Item("Quan") = GridView.GetFocusedRowCellValue("Quan")
                        newRow.Item("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                        ' The grid's Cost column is carried in Productmoney, which is read back
                        ' later as the row's cost.
                        newRow.Item("Productmoney") = GridView.GetFocusedRowCellValue("Cost")
                        myDsBarcode.Tables("View_stcode").Rows.Add(newRow)
                    End If
                    GridView.MoveNext()
                Next
                frm.GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            End If

            frm.ShowDialog(Me)
            ' If the dialog leaves no rows, the grid is left as it was; the Finally block still
            ' runs and sets mChkLoop to True.
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                GridView.MoveFirst()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            mChkLoop = False

            ' The grid is cleared and refilled from View_stcode, with Item numbered 1, 2, 3… in
            ' table order.
            SetTempBlank()
            Dim mItem = 0
            Dim mStcode = ""
            Dim mQuan As Decimal = 0
            Dim mSumcost As Decimal = 0
            Dim mStbarcode As String = ""

            For i = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mChkLoop = False
                mItem = mItem + 1
                ' A DBNull in Stcode, Quan or Productmoney fails the conversion and
                ' throws. The Catch then shows the error, and later rows are not added.
                mStcode = myDsBarcode.Tables("View_stcode").Rows(i)("Stcode")
                mQuan = myDsBarcode.Tables("View_stcode").Rows(i)("Quan")
                mSumcost = myDsBarcode.Tables("View_stcode").Rows(i)("Productmoney")
                mStbarcode = myDsBarcode.Tables("View_stcode").Rows(i)("Stbarcode").ToString()
                ' Each new row first gets fixed defaults (Cuttype "Y", Costtype "1", Stminus "Y",
                ' SNtype "N", numbers 0) before ShowStcode is called with the code and quantity.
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
                ' A non-blank Stbarcode is passed to ShowStcode in place of Stcode. For example,
                ' Stcode "A01" with Stbarcode "885001" looks up "885001".
                If Trim(mStbarcode).Length > 0 Then
                    mStcode = mStbarcode
                End If
                ShowStcode(mStcode, mQuan)
                ' Only a positive Productmoney replaces Cost and recalculates. For example, 12.5
                ' sets Cost to 12.5, while 0 keeps whatever cost ShowStcode set.
                If mSumcost > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), mSumcost)
                    CalcAmount()
                End If
            Next
            ' With exactly one rebuilt row, a new row is added and deleted again before
            ' recalculating; two or more rows skip this step.
            If GridView.RowCount = 1 Then
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
                CalcAmount()
            End If

            GridView.MoveFirst()
            mChkLoop = False
            CalcAmount()

            ' Exit Try leaves the Try block on success and goes straight to Finally.
            Exit Try
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Whether the handler succeeds, fails or returns early, mChkLoop ends True, the cursor
            ' is restored and the shared connection is closed.
            mChkLoop = True
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds myDsBarcode with a View_stcode table from the active database type: 0 uses OleDb, 1
    ''' uses SqlClient and 2 uses MySQL, with a matching connection and adapter.
    ''' </summary>
    Private Sub SetTempBarcode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim strSql As String = ""
        ' Stdcost is aliased as Quan, Stquan and Productmoney, and Locationmain as Locationcode.
        ' This gives the table every column BtnBarcode_Click writes into new rows.
        strSql = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        ' Only rows whose Stcode equals this literal are loaded, so the table holds no other stock
        ' codes.
        strSql = strSql & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "

        myDsBarcode = New DataSet
        ' If opening or filling fails, the message is shown and myDsBarcode stays the empty
        ' DataSet created above, with no View_stcode table.
        Try
            With myConn
                ' An already open shared connection is closed first so that its connection string
                ' can be replaced.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select

            myDsBarcode = New DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click
        ' The current document number in TxtDocno is the only input passed to Exportdata.
        Exportdata(TxtDocno.Text)
    End Sub

End Class
