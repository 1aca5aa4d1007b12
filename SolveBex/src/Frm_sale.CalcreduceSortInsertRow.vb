Imports System
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports Stimulsoft.Base
Imports Stimulsoft.Report
Imports DevExpress.XtraCharts

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a document number first; with none it warns and stops before the dialog opens. The
    ''' dialog gets a total that adds the non-taxable amount to the taxable one, so 1,000 taxable
    ''' plus 200 non-taxable is shown as 1,200.
    ''' </summary>
    Private Sub BtnCalcreduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcreduce.Click
        Try
            If Trim(TxtDocno.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            Dim myFrm As New Frm_salereduce
            myFrm.TxtDocno.Text = TxtDocno.Text
            myFrm.TxtTotalamount.Value = TxtTotalamount.Value + TxtTotalnovat.Value
            myFrm.TxtArcode.Text = TxtArcode.Text
            myFrm.TxtArname.Text = TxtArname.Text
            myFrm.ShowDialog(Me)
            ' The dialog hands its result back through the shared myFormParameterStrA, and a blank
            ' value leaves the current discount as it was. A non-blank value is taken as money,
            ' and the percent is set to 0, so the discount is carried by the money field alone.
            If Trim(myFormParameterStrA).Length > 0 Then
                ' CDec fails on text that is not a number; the Catch below then reports it, and
                ' CalcTax is skipped for that click.
                TxtTotalreducemoney.Value = CDec(myFormParameterStrA)
                TxtTotalreducepercent.Value = 0
            End If
            ' Runs whether or not a value came back, so the totals are recomputed after every
            ' visit to the dialog.
            CalcTax()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Sets Item to 1, 2, 3 and so on in the grid's current row order. For a line of SNtype Y it
    ''' moves the serial rows in mySN from the line's old number to its new one, and for SNtype F it
    ''' does the same for the lot rows in Salelotno. Lines of any other type have no linked rows
    ''' touched.
    ''' </summary>
    Sub SortItem()
        Dim wSnpID As Integer = 0
        ' Holds the rows already renumbered in this pass. Without it a row could move twice: with
        ' lines numbered 2 then 1, the first line turns serial rows of 2 into 1. The second line
        ' then looks for old number 1 and would catch those same rows again and turn them into 2.
        Dim wMoved As New System.Collections.Generic.List(Of DataRow)
        For c As Integer = 0 To GridView.RowCount - 1 Step 1
            ' Read before the overwrite on the next line, because after that the old value is gone
            ' from the grid.
            wSnpID = GridView.GetRowCellValue(c, GridView.Columns("Item"))
            GridView.SetRowCellValue(c, GridView.Columns("Item"), c + 1)
            If GridView.GetRowCellValue(c, GridView.Columns("SNtype")) = "Y" Then '12/12/2011
                If myDsSaleSN.Tables("mySN").Rows.Count > 0 Then
                    For j As Integer = 0 To myDsSaleSN.Tables("mySN").Rows.Count - 1 Step 1
                        ' Every linked row that carries the old number and has not been moved yet
                        ' is changed. Nothing else ties a serial or lot row to its line.
                        If myDsSaleSN.Tables("mySN").Rows(j).Item("Item") = wSnpID AndAlso Not wMoved.Contains(myDsSaleSN.Tables("mySN").Rows(j)) Then
                            myDsSaleSN.Tables("mySN").Rows(j).Item("Item") = c + 1
                            wMoved.Add(myDsSaleSN.Tables("mySN").Rows(j))
                        End If
                    Next
                End If
            ElseIf GridView.GetRowCellValue(c, GridView.Columns("SNtype")) = "F" Then 'R8.8 14/6/2013
                ' Same relinking as above for lot rows, sharing the one wMoved list with the
                ' serial rows.
                If myDsSaleLot.Tables("Salelotno").Rows.Count > 0 Then
                    For j As Integer = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1 Step 1
                        If myDsSaleLot.Tables("Salelotno").Rows(j).Item("Item") = wSnpID AndAlso Not wMoved.Contains(myDsSaleLot.Tables("Salelotno").Rows(j)) Then
                            myDsSaleLot.Tables("Salelotno").Rows(j).Item("Item") = c + 1
                            wMoved.Add(myDsSaleLot.Tables("Salelotno").Rows(j))
                        End If
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Inserts a blank line above the focused grid line by copying all lines into a new table and
    ''' swapping the grid's data source. The database is only read here, for the table layout.
    ''' </summary>
    Private Sub BtnInsertrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertrow.Click
        ' Cleared first and set again at the very end, or on a failure.
        mChkLoop = False
        ' The provider follows myDatabasetype: 0 for OleDb, 1 for SQL Server, 2 for MySQL. The
        ' adapters below are chosen by the same value and must stay in step with this choice.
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
        Dim myDs As DataSet
        Dim myDt As DataTable
        Dim myDr As DataRow

        Dim mySql As String = ""
        Dim s As Integer = 0
        ' Row handle of the focused line, saved before the data source is replaced. It is both
        ' where the blank line goes and where the focus returns.
        Dim wSaveFocus As Integer = GridView.FocusedRowHandle
        Dim wSave As Integer = 0
        Try

            'Prepare table sale detail
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            'Read sale detail
            mySql = "Select * From Saledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)

                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)

            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Saledetail")
            myDt = myDs.Tables("Saledetail")
            ' Copies every grid line, in view order, into myDt. Only these 26 columns are carried;
            ' any other Saledetail column keeps the new row's default.
            For j As Integer = 0 To GridView.RowCount - 1 Step 1
                myDr = myDt.NewRow
                myDr("Item") = GridView.GetRowCellValue(j, GridView.Columns("Item"))
                myDr("Stcode") = GridView.GetRowCellValue(j, GridView.Columns("Stcode"))
                myDr("Stdes") = GridView.GetRowCellValue(j, GridView.Columns("Stdes"))
                myDr("Stgroupcode") = GridView.GetRowCellValue(j, GridView.Columns("Stgroupcode"))
                myDr("Stitem") = GridView.GetRowCellValue(j, GridView.Columns("Stitem"))
                myDr("Usecount") = GridView.GetRowCellValue(j, GridView.Columns("Usecount"))
                myDr("Stcut") = GridView.GetRowCellValue(j, GridView.Columns("Stcut"))
                myDr("Locationcode") = GridView.GetRowCellValue(j, GridView.Columns("Locationcode"))
                myDr("Cuttype") = GridView.GetRowCellValue(j, GridView.Columns("Cuttype"))
                myDr("Costtype") = GridView.GetRowCellValue(j, GridView.Columns("Costtype"))
                myDr("Stminus") = GridView.GetRowCellValue(j, GridView.Columns("Stminus"))
                myDr("SNtype") = GridView.GetRowCellValue(j, GridView.Columns("SNtype")) 'R9
                myDr("SNshow") = GridView.GetRowCellValue(j, GridView.Columns("SNshow")) 'R9
                myDr("Quan") = GridView.GetRowCellValue(j, GridView.Columns("Quan"))
                myDr("Stquan") = GridView.GetRowCellValue(j, GridView.Columns("Stquan"))
                myDr("Price") = GridView.GetRowCellValue(j, GridView.Columns("Price"))
                myDr("Sumprice") = GridView.GetRowCellValue(j, GridView.Columns("Sumprice"))
                myDr("Cost") = GridView.GetRowCellValue(j, GridView.Columns("Cost"))
                myDr("Sumcost") = GridView.GetRowCellValue(j, GridView.Columns("Sumcost"))
                myDr("Reduceitempercent") = GridView.GetRowCellValue(j, GridView.Columns("Reduceitempercent"))
                myDr("Reduceitemmoney") = GridView.GetRowCellValue(j, GridView.Columns("Reduceitemmoney"))
                myDr("Amount") = GridView.GetRowCellValue(j, GridView.Columns("Amount"))
                myDr("Freestatus") = GridView.GetRowCellValue(j, GridView.Columns("Freestatus"))
                myDr("Freelink") = GridView.GetRowCellValue(j, GridView.Columns("Freelink"))
                myDr("Saleacc") = GridView.GetRowCellValue(j, GridView.Columns("Saleacc"))
                myDr("Vatcalc") = GridView.GetRowCellValue(j, GridView.Columns("Vatcalc"))
                myDt.Rows.Add(myDr)
            Next
            'Read sale detail new
            mySql = "Select * From Saledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)

                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)

            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Saledetail")
            Dim myDtM As DataTable = myDs.Tables("Saledetail") '461

            'Clear grid 461
            wSave = 0
            ' For grid lines A, B, C with the focus on handle 1, the result is A, blank, B, C. A
            ' negative or out-of-range focus handle never equals j, so the lines are copied
            ' unchanged and no blank line is added.
            For j As Integer = 0 To myDt.Rows.Count - 1 Step 1
                If j = wSaveFocus Then
                    ' Blank line defaults are quantity 1 and all money fields 0. SNtype N means no
                    ' serial or lot rows are linked to it. Item is 1, and this method does not
                    ' renumber it.
                    myDr = myDtM.NewRow
                    myDr("Item") = 1
                    myDr("Stcode") = ""
                    myDr("Stdes") = ""
                    myDr("Stgroupcode") = ""
                    myDr("Stitem") = 1
                    myDr("Usecount") = ""
                    myDr("Stcut") = 0
                    myDr("Locationcode") = ""
                    myDr("Cuttype") = "Y"
                    myDr("Costtype") = "1"
                    myDr("Stminus") = "Y"
                    myDr("SNtype") = "N"
                    myDr("SNshow") = ""
                    myDr("Quan") = 1
                    myDr("Stquan") = 1

                    myDr("Price") = 0
                    myDr("Sumprice") = 0
                    myDr("Cost") = 0
                    myDr("Sumcost") = 0
                    myDr("Reduceitempercent") = 0
                    myDr("Reduceitemmoney") = 0
                    myDr("Amount") = 0
                    myDr("Freestatus") = "N"
                    myDr("Freelink") = 0
                    myDr("Saleacc") = ""
                    myDr("Vatcalc") = "Y"
                    myDtM.Rows.Add(myDr)
                    ' The focused line itself follows the blank one with its Item kept, so its
                    ' linked serial and lot rows still match it by number.
                    myDr = myDtM.NewRow
                    myDr("Item") = myDt.Rows(j).Item("Item")
                    myDr("Stcode") = myDt.Rows(j).Item("Stcode")
                    myDr("Stdes") = myDt.Rows(j).Item("Stdes")
                    myDr("Stgroupcode") = myDt.Rows(j).Item("Stgroupcode")
                    myDr("Stitem") = myDt.Rows(j).Item("Stitem")
                    myDr("Usecount") = myDt.Rows(j).Item("Usecount")
                    myDr("Stcut") = myDt.Rows(j).Item("Stcut")
                    myDr("Locationcode") = myDt.Rows(j).Item("Locationcode")
                    myDr("Cuttype") = myDt.Rows(j).Item("Cuttype")
                    myDr("Costtype") = myDt.Rows(j).Item("Costtype")
                    myDr("Stminus") = myDt.Rows(j).Item("Stminus")
                    myDr("SNtype") = myDt.Rows(j).Item("SNtype")
                    myDr("SNshow") = myDt.Rows(j).Item("SNshow")
                    myDr("Quan") = myDt.Rows(j).Item("Quan")
                    myDr("Stquan") = myDt.Rows(j).Item("Stquan")
                    myDr("Price") = myDt.Rows(j).Item("Price")
                    myDr("Sumprice") = myDt.Rows(j).Item("Sumprice")
                    myDr("Cost") = myDt.Rows(j).Item("Cost")
                    myDr("Sumcost") = myDt.Rows(j).Item("Sumcost")
                    myDr("Reduceitempercent") = myDt.Rows(j).Item("Reduceitempercent")
                    myDr("Reduceitemmoney") = myDt.Rows(j).Item("Reduceitemmoney")
                    myDr("Amount") = myDt.Rows(j).Item("Amount")
                    myDr("Freestatus") = myDt.Rows(j).Item("Freestatus")
                    myDr("Freelink") = myDt.Rows(j).Item("Freelink")
                    myDr("Saleacc") = myDt.Rows(j).Item("Saleacc")
                    myDr("Vatcalc") = myDt.Rows(j).Item("Vatcalc")
                    myDtM.Rows.Add(myDr)
                Else
                    ' Every other line is copied as it stands, Item included, so the numbers after
                    ' the insert point are not shifted here.
                    myDr = myDtM.NewRow
                    myDr("Item") = myDt.Rows(j).Item("Item")
                    myDr("Stcode") = myDt.Rows(j).Item("Stcode")
                    myDr("Stdes") = myDt.Rows(j).Item("Stdes")
                    myDr("Stgroupcode") = myDt.Rows(j).Item("Stgroupcode")
                    myDr("Stitem") = myDt.Rows(j).Item("Stitem")
                    myDr("Usecount") = myDt.Rows(j).Item("Usecount")
                    myDr("Stcut") = myDt.Rows(j).Item("Stcut")
                    myDr("Locationcode") = myDt.Rows(j).Item("Locationcode")
                    myDr("Cuttype") = myDt.Rows(j).Item("Cuttype")
                    myDr("Costtype") = myDt.Rows(j).Item("Costtype")
                    myDr("Stminus") = myDt.Rows(j).Item("Stminus")
                    myDr("SNtype") = myDt.Rows(j).Item("SNtype")
                    myDr("SNshow") = myDt.Rows(j).Item("SNshow")
                    myDr("Quan") = myDt.Rows(j).Item("Quan")
                    myDr("Stquan") = myDt.Rows(j).Item("Stquan")
                    myDr("Price") = myDt.Rows(j).Item("Price")
                    myDr("Sumprice") = myDt.Rows(j).Item("Sumprice")
                    myDr("Cost") = myDt.Rows(j).Item("Cost")
                    myDr("Sumcost") = myDt.Rows(j).Item("Sumcost")
                    myDr("Reduceitempercent") = myDt.Rows(j).Item("Reduceitempercent")
                    myDr("Reduceitemmoney") = myDt.Rows(j).Item("Reduceitemmoney")
                    myDr("Amount") = myDt.Rows(j).Item("Amount")
                    myDr("Freestatus") = myDt.Rows(j).Item("Freestatus")
                    myDr("Freelink") = myDt.Rows(j).Item("Freelink")
                    myDr("Saleacc") = myDt.Rows(j).Item("Saleacc")
                    myDr("Vatcalc") = myDt.Rows(j).Item("Vatcalc")
                    myDtM.Rows.Add(myDr)
                End If
            Next
            ' Rebinding replaces the whole grid content at once. Row handles now index myDtM, so
            ' the saved handle lands on the new blank line.
            GridControl.DataSource = myDtM
            GridView.FocusedRowHandle = wSaveFocus
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            mChkLoop = True
            ' Closes the connection on failure as well. If the failure came before the rebind, the
            ' grid keeps its old lines.
            myConn.Close()
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

End Class
