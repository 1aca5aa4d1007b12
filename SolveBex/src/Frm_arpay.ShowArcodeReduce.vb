' Loads a customer's open credit items into the payment detail grid, and lets the user set
' per-line reduction and tax-cost amounts through a calculator dialog. ShowArcode opens a
' connection of the kind chosen by myDatabasetype. It stops early when the document number already
' has a header row. Otherwise it fills the customer and phone/fax boxes, builds detail rows from
' the open items and ends in CalcMoney. The two button handlers get the dialog's result back
' through the shared myFormParameterStrA/B fields, and the leave handlers on the total boxes also
' end in CalcMoney.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form for customer SeekCode; the shared myConn, myCmd, mySqldr and myAdapter fields
    ''' are replaced or reused along the way, and mAracc ends holding the customer's Acccode or
    ''' empty.
    ''' </summary>
    Private Sub ShowArcode(ByVal SeekCode As String)

        mAracc = ""
        ' An empty code leaves mAracc cleared and every other box and the grid untouched.
        If SeekCode.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' OleDb binds parameters by position with "?", so the "@Prm" name given to AddWithValue
        ' matters only for SqlClient and MySql; each query here has exactly one parameter.
        Dim sParm As String = If(myDatabasetype = 0, "?", "@Prm")

        Dim CNTCOUNTER As Integer
        Dim stemp As String = ""
        Dim sPhone, sFax As String
        Dim mCount, mCount1 As Integer

        sFax = "" : sPhone = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' A header already stored under the number in TxtDocno stops the load, so the grid and
            ' customer boxes keep whatever they show.
            stemp = "Select * From Arpayhead Where Docno=" & sParm & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stemp
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Prm", Me.TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            'FIRST 1. DETAILS LOAD
            stemp = "Select * From Arpaydetail Where Docno='XXXXBLANKXXXXX' "

            ' Fill brings back the Arpaydetail columns, giving the empty table that the new rows
            ' below are added to; only rows carrying that literal Docno would come with it.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(stemp, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(stemp, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(stemp, myConn)
            End Select
            Dim DsINV As New DataSet
            myAdapter.Fill(DsINV, "Arpaydetail")

            ' Open items are rows of this customer with Status 'X' and a non-zero Totalcredit,
            ' sorted by Days, Times, Refdoc, Taxdoc; the adapter gets the parameter after the
            ' command is built.
            stemp = "Select * From View_arcard Where Arcode=" & sParm & " And Status='X' And Totalcredit <> 0"
            stemp = stemp & " Order by Days,Times,Refdoc,Taxdoc "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(stemp, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(stemp, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(stemp, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Prm", SeekCode)
            Dim mDataSet As New DataSet
            myAdapter.Fill(mDataSet, "View_arcard")
            ' The same query runs again as a reader only so the customer fields can come from its
            ' first row; the grid rows come from the mDataSet copy.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = stemp
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Prm", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            Dim Mycode As String = ""
            If mySqldr.HasRows = True Then
                Mycode = mySqldr.Item("Arcode")
                TxtArcode.Text = Mycode
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtTaxid.Text = mySqldr.Item("Artaxid")
                TxtBranchcode.Text = mySqldr.Item("Arbranchcode")
                mAracc = mySqldr.Item("Acccode")
            Else
                TxtArcode.Text = ""
                TxtArtitle.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
                TxtAraddr2.Text = ""
                TxtAremail.Text = ""
                TxtArtel.Text = ""
                TxtArfax.Text = ""
                TxtTaxid.Text = ""
                TxtBranchcode.Text = ""
                mAracc = ""
            End If
            mySqldr.Close()
            If Mycode <> "" Then

                stemp = "Select * From Arphone Where Arcode=" & sParm
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = stemp
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Prm", Mycode)
                    mySqldr = .ExecuteReader
                End With
                ' Type "4" rows count as fax and all others as phone; only the first two of each
                ' kind are kept, each added after a comma, with any extension after a dash, e.g.
                ' rows 021 (no ext) and 022 (ext 5) give ",021,022-5".
                sFax = "" : sPhone = "" : mCount = 0 : mCount1 = 0
                While mySqldr.Read
                    If mySqldr.Item("Arphonetype") <> "4" Then
                        mCount = mCount + 1
                        If mCount < 3 Then
                            sPhone = sPhone & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                sPhone = sPhone & "-" & mySqldr.Item("Arphoneext")
                            End If
                        End If
                    End If
                    If mySqldr.Item("Arphonetype") = "4" Then
                        mCount1 = mCount1 + 1
                        If mCount1 < 3 Then
                            sFax = sFax & "," + mySqldr.Item("Arphoneno")
                            If mySqldr.Item("Arphoneext").Length <> 0 Then
                                sFax = sFax & "-" & mySqldr.Item("Arphoneext")
                            End If
                        End If
                    End If
                End While
                mySqldr.Close()
                TxtArtel.Text = "" : TxtArfax.Text = ""
                ' Mid from position 2 drops the leading comma, so ",021,022-5" is shown as
                ' "021,022-5".
                If sPhone.Length > 0 Then
                    TxtArtel.Text = Mid(sPhone, 2, sPhone.Length)
                End If
                If sFax.Length > 0 Then
                    TxtArfax.Text = Mid(sFax, 2, sFax.Length)
                    myConn.Close()
                End If
                TxtArtitle.Focus()
            End If

            ' Each open item becomes a new detail row. Payment, reduction, tax cost, plus and
            ' receive amounts start at zero, and Remainmoney starts equal to Totalcredit, so the
            ' whole credit counts as outstanding until the line is edited.
            If mDataSet.Tables("View_arcard").Rows.Count > 0 Then
                Dim nRow As DataRow
                For CNTCOUNTER = 0 To mDataSet.Tables("View_arcard").Rows.Count - 1
                    nRow = DsINV.Tables("Arpaydetail").NewRow
                    nRow("Item") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Item")
                    nRow("Refdoc") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Refdoc")
                    nRow("Taxdoc") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Taxdoc")
                    nRow("Dateline") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Dateline")
                    nRow("Totalmoney") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Totalmoney")
                    nRow("Totalpayment") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Totalpayment")
                    nRow("Totalcredit") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Totalcredit")
                    nRow("Paymoney") = 0.0
                    nRow("Reduceitempercent") = 0.0
                    nRow("Reduceitemmoney") = 0.0
                    nRow("Taxcostpercent") = 0.0
                    nRow("Taxcostmoney") = 0.0
                    nRow("Plusmoney") = 0.0
                    nRow("Receivemoney") = 0.0
                    nRow("Remainmoney") = mDataSet.Tables("View_arcard").Rows(CNTCOUNTER)("Totalcredit")
                    DsINV.Tables("Arpaydetail").Rows.Add(nRow)
                Next
            End If
            ' The grid must be bound and its total summary refreshed before the Remainmoney
            ' summary is read. TxtPaymoney then defaults to the sum of the remaining amounts, e.g.
            ' items of 1,000 and 500 give 1,500.
            GridControl.DataSource = DsINV.Tables("Arpaydetail")
            GridView.UpdateTotalSummary()
            TxtPaymoney.Value = Remainmoney.SummaryItem.SummaryValue : TxtRefarinvoice.Text = ""
            Call CalcMoney()

            myConn.Close()
        Catch ex As Exception
            ' Any failure shows mErrorMsg followed by the exception text, and closes the
            ' connection; boxes already filled before the failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the calculator for the focused row's reduction and writes its money and percent
    ''' results back to that row.
    ''' </summary>
    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick

        Dim frm As New Frm_calcreduce
        frm.Location = New Point(159, 101)
        ' A positive stored percent opens the dialog in percent mode ("%") with that percent;
        ' otherwise it opens in money mode ("$") with the stored money amount, so a line with
        ' neither starts at 0 in money mode.
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            frm.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            frm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If

        ' The line's Totalcredit is handed over as the amount the percent or money applies to.
        frm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Totalcredit")
        frm.ShowDialog(Me)
        frm.Dispose()
        ' A non-empty myFormParameterStrA after the dialog closes is taken as a result: A becomes
        ' the money and B the percent, both through CDec, so B must hold a number whenever A does.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Same flow as the reduction button, applied to the focused row's Taxcostmoney and
    ''' Taxcostpercent columns.
    ''' </summary>
    Private Sub RpTaxcostmoney_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpTaxcostmoney.ButtonClick
        Dim frm As New Frm_calcreduce
        frm.Location = New Point(159, 101)
        If GridView.GetFocusedRowCellValue("Taxcostpercent") > 0 Then
            frm.Calc.Text = GridView.GetFocusedRowCellValue("Taxcostpercent")
            myFormParameterStrC = "%"
        Else
            frm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Taxcostmoney"))
            myFormParameterStrC = "$"
        End If

        frm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Totalcredit")
        frm.ShowDialog(Me)
        frm.Dispose()
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostpercent"), CDec(myFormParameterStrB))
        End If
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Despite its name, this runs when TxtTotaltaxcost loses focus, and treats that box as a
    ''' percent of TxtTotalpaymoney, e.g. 2,000 at 3 gives 60 in TxtTotalreduceitem before totals
    ''' are recalculated.
    ''' </summary>
    Private Sub TxtTotalreducepercent_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotaltaxcost.Leave
        TxtTotalreduceitem.Value = (TxtTotalpaymoney.Value * TxtTotaltaxcost.Value) / 100
        Call CalcMoney()
    End Sub
    ''' <summary>
    ''' Leaving TxtTotalreduceitem only recalculates the totals from the value typed there.
    ''' </summary>
    Private Sub TxtTotalreducemoney_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotalreduceitem.Leave
        Call CalcMoney()
    End Sub
End Class
