' Loads an existing sale document, chosen by its number, into the form so that a new
' Araddhead/Aradddetail document can be built from it. ShowSale works on the form's shared
' connection, command, reader and adapter, picks OleDb, SQL Server or MySQL classes from
' myDatabasetype, and runs its queries in a fixed order on one open connection. It first checks
' that the number in TxtDocno is not already saved, then that no saved header already points to
' the sale. Only after both checks does it copy the sale header into the form fields and the sale
' lines into a grid table. The flag mChkLoop is set True only when that last lookup completes.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekDoc is the sale document number to copy from; an empty value returns at once, leaving
    ''' every field and mChkLoop untouched.
    ''' </summary>
    Private Sub ShowSale(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        Dim S As String
        Dim mDs, mDs2 As DataSet
        Dim mRow As DataRow
        Dim I, J As Integer, mArcode As String
        Dim mParam As String, mPrm As Object
        ' Cleared first so that each early exit and any exception leave it False; only the last
        ' step of the Try sets it back to True.
        mChkLoop = False
        ' Case 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves myConn and myCmd
        ' holding whatever objects they already had.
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
        ' OleDb takes positional ? markers while SqlClient and MySQL take named ones, so the same
        ' string serves as both the SQL marker and the parameter name; each parameterized query
        ' here binds exactly one value.
        If myDatabasetype = 0 Then mParam = "?" Else mParam = "@Docno"
        S = ""
        Try
            With myConn
                ' A connection refuses a new ConnectionString while open, so it is closed before
                ' the string is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myCmd
                ' First check: if the number in TxtDocno already exists as a saved header, the
                ' method returns and leaves the form as it is, with nothing loaded from the sale.
                S = "Select * From Araddhead Where Docno=" & mParam & " "
                .CommandType = CommandType.Text
                .CommandText = S
                .Connection = myConn
                .Parameters.Clear()
                mPrm = .CreateParameter()
                mPrm.ParameterName = mParam
                mPrm.Value = TxtDocno.Text
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                ' Read moves to the first row, but HasRows alone decides, so an empty result falls
                ' through to the next query.
                .Read()
                If .HasRows = True Then
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End With
            mySqldr.Close()
            ' Second check: a saved header whose Saledoc equals SeekDoc means the sale has already
            ' been used, so the user is warned and the sale fields are reset instead of loaded.
            S = "Select * From Araddhead Where Saledoc=" & mParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = S
                .Connection = myConn
                .Parameters.Clear()
                mPrm = .CreateParameter()
                mPrm.ParameterName = mParam
                mPrm.Value = SeekDoc
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Closed before SetTemp, which opens a new shared myConn in its place.
                    mySqldr.Close()
                    myConn.Close()
                    ' Resets every sale-derived field to the form defaults: empty texts, zero
                    ' totals, myTransday as the date, myPricetype, the first sale type, and tax
                    ' type and rate from mySetTax and myTaxrate; the not-found branch below
                    ' repeats the same block.
                    TxtSaledoc.Text = ""
                    TxtSaleday.DateTime = myTransday
                    TxtTaxdoc.Text = ""
                    TxtArcode.Text = ""
                    TxtArtitle.Text = ""
                    TxtArname.Text = ""
                    TxtAraddr1.Text = ""
                    TxtAraddr2.Text = ""
                    TxtAremail.Text = ""
                    TxtArtel.Text = ""
                    TxtArfax.Text = ""
                    LbArtaxid.Text = ""
                    LbArbranchcode.Text = ""
                    ComboArpricetype.Text = myPricetype
                    ComboSaletype.SelectedIndex = 0
                    ' mySetTax is 1-based while the combo index is 0-based, so a setting of 2
                    ' selects index 1.
                    ComboTaxtype.SelectedIndex = CDbl(mySetTax) - 1
                    TxtTaxrate.Value = myTaxrate
                    TxtReason.Text = ""
                    TxtTotalamount.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotaltax.Value = 0
                    TxtTotalall.Value = 0


                    TxtOldmoney.Value = 0
                    TxtNewmoney.Value = 0
                    TxtNewdiff.Value = 0
                    TxtNewtax.Value = 0
                    TxtNewall.Value = 0
                    TxtTotalnovat.Value = 0
                    TxtComments.Text = ""
                    Call SetTemp()
                    Call SetTempSN()
                    ' Leaving here skips the end of the Try, so mChkLoop stays False on this path.
                    Exit Sub
                End If
            End With
            mySqldr.Close()
            ' Fills an Aradddetail table shaped like the saved detail rows, filtered on a fixed
            ' literal Docno, with an extra Oldprice column aliased from Price; the copy loop below
            ' adds its rows to this table and writes into Oldprice.
            S = "Select  Aradddetail .*, Price As Oldprice  From Aradddetail Where Docno='XXXXXBLANKXXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(S, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(S, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(S, myConn)
            End Select
            mDs = New DataSet
            myAdapter.Fill(mDs, "Aradddetail")
            With myCmd
                ' myCmd is reused for the sale header; each earlier reader has been closed before
                ' the next ExecuteReader on the same connection.
                S = "Select * From Salehead Where Docno=" & mParam
                .CommandType = CommandType.Text
                .CommandText = S
                .Connection = myConn
                .Parameters.Clear()
                mPrm = .CreateParameter()
                mPrm.ParameterName = mParam
                mPrm.Value = SeekDoc
                .Parameters.Add(mPrm)
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    ' Each header column is assigned straight into a control, so a database null
                    ' in any of them raises a conversion exception, which the Catch reports.
                    TxtSaledoc.Text = .Item("Docno")
                    TxtSaleday.DateTime = .Item("Days")
                    TxtTaxdoc.Text = .Item("Taxdoc")
                    TxtArcode.Text = .Item("Arcode")
                    TxtArtitle.Text = .Item("Artitle")
                    TxtArname.Text = .Item("Arname")
                    TxtAraddr1.Text = .Item("Araddr1")
                    TxtAraddr2.Text = .Item("Araddr2")
                    TxtAremail.Text = .Item("Aremail")
                    TxtArtel.Text = .Item("Artel")
                    TxtArfax.Text = .Item("Arfax")
                    LbArtaxid.Text = .Item("Artaxid")
                    LbArbranchcode.Text = .Item("Arbranchcode")
                    ComboArpricetype.Text = .Item("Arpricetype")
                    ' Saletype and Taxtype are stored 1-based; for example, a stored Taxtype of 1
                    ' selects combo index 0.
                    ComboSaletype.SelectedIndex = CInt(.Item("Saletype")) - 1
                    ComboTaxtype.SelectedIndex = CInt(.Item("Taxtype")) - 1
                    TxtTaxrate.Value = CDec(.Item("Taxrate"))
                    ' The sale's Totaltrade becomes the old money value; the new money,
                    ' difference, tax and total fields are not set in this branch.
                    TxtOldmoney.Value = CDec(.Item("Totaltrade"))
                    TxtComments.Text = .Item("Comments")
                    TxtTotalnovat.Value = 0
                    mArcode = .Item("Arcode")
                    ' Closed before the detail Fill because the adapter runs on the same open
                    ' connection.
                    Call mySqldr.Close()
                    S = "Select * From Saledetail Where Docno=" & mParam
                    Select Case myDatabasetype
                        Case 0
                            myAdapter = New OleDb.OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDb.OleDbCommand(S, myConn)
                        Case 1
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(S, myConn)
                        Case 2
                            myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                            myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(S, myConn)
                    End Select
                    ' The parameter goes on the adapter's own SelectCommand rather than on myCmd,
                    ' because Fill runs that command.
                    myAdapter.SelectCommand.Parameters.AddWithValue(mParam, SeekDoc)
                    mDs2 = New DataSet
                    myAdapter.Fill(mDs2, "Saledetail")
                    ' J counts the sale lines; with zero lines the grid is still bound to the
                    ' empty table and CalcTax still runs.
                    J = mDs2.Tables("Saledetail").Rows.Count
                    If J > 0 Then
                        For I = 0 To J - 1
                            ' Each sale line becomes one new line. The sold values are kept in
                            ' Oldquan, Oldprice and Oldsumprice, Price starts at the sold price,
                            ' and Quan, Sumprice and Amount start at 0. For example, a line sold
                            ' as 3 at 100 totalling 300 arrives with Oldquan 3, Price and Oldprice
                            ' 100, Oldsumprice 300 and Quan 0.
                            mRow = mDs.Tables("Aradddetail").NewRow
                            mRow("Item") = mDs2.Tables("Saledetail").Rows(I)("Item")
                            mRow("Stcode") = mDs2.Tables("Saledetail").Rows(I)("Stcode")
                            mRow("Stdes") = mDs2.Tables("Saledetail").Rows(I)("Stdes")
                            mRow("Stgroupcode") = mDs2.Tables("Saledetail").Rows(I)("Stgroupcode")
                            mRow("Stitem") = mDs2.Tables("Saledetail").Rows(I)("Stitem")
                            mRow("Usecount") = mDs2.Tables("Saledetail").Rows(I)("Usecount")
                            mRow("Stcut") = mDs2.Tables("Saledetail").Rows(I)("Stcut")
                            mRow("Locationcode") = mDs2.Tables("Saledetail").Rows(I)("Locationcode")
                            mRow("Cuttype") = mDs2.Tables("Saledetail").Rows(I)("Cuttype")
                            mRow("Costtype") = mDs2.Tables("Saledetail").Rows(I)("Costtype")
                            mRow("Stminus") = mDs2.Tables("Saledetail").Rows(I)("Stminus")
                            mRow("SNtype") = mDs2.Tables("Saledetail").Rows(I)("SNtype")
                            mRow("SNshow") = mDs2.Tables("Saledetail").Rows(I)("SNshow")
                            mRow("Oldquan") = mDs2.Tables("Saledetail").Rows(I)("Quan")
                            mRow("Quan") = 0.0
                            mRow("Stquan") = mDs2.Tables("Saledetail").Rows(I)("Stquan")
                            mRow("Price") = mDs2.Tables("Saledetail").Rows(I)("Price")
                            mRow("Oldprice") = mDs2.Tables("Saledetail").Rows(I)("Price")
                            mRow("Oldsumprice") = mDs2.Tables("Saledetail").Rows(I)("Sumprice")
                            mRow("Sumprice") = 0.0
                            mRow("Cost") = mDs2.Tables("Saledetail").Rows(I)("Cost")
                            mRow("Sumcost") = mDs2.Tables("Saledetail").Rows(I)("Sumcost")
                            mRow("Reduceitempercent") = mDs2.Tables("Saledetail").Rows(I)("Reduceitempercent")
                            mRow("Reduceitemmoney") = mDs2.Tables("Saledetail").Rows(I)("Reduceitemmoney")
                            mRow("Amount") = 0.0
                            mRow("Freestatus") = mDs2.Tables("Saledetail").Rows(I)("Freestatus")
                            mRow("Freelink") = mDs2.Tables("Saledetail").Rows(I)("Freelink")
                            mRow("Vatcalc") = mDs2.Tables("Saledetail").Rows(I)("Vatcalc")
                            mDs.Tables("Aradddetail").Rows.Add(mRow)
                        Next
                    End If
                    ' The grid is bound only after every copied row has been added, and CalcTax is
                    ' called once it holds them.
                    GridControl.DataSource = mDs.Tables("Aradddetail")
                    Call CalcTax()

                Else
                    ' SeekDoc matched no sale: the form is reset exactly as on the already-used
                    ' path, but with no warning, and mChkLoop still ends True.
                    TxtSaledoc.Text = ""
                    TxtSaleday.DateTime = myTransday
                    TxtTaxdoc.Text = ""
                    TxtArcode.Text = ""
                    TxtArtitle.Text = ""
                    TxtArname.Text = ""
                    TxtAraddr1.Text = ""
                    TxtAraddr2.Text = ""
                    TxtAremail.Text = ""
                    TxtArtel.Text = ""
                    TxtArfax.Text = ""
                    LbArtaxid.Text = ""
                    LbArbranchcode.Text = ""
                    ComboArpricetype.Text = myPricetype
                    ComboSaletype.SelectedIndex = 0
                    ComboTaxtype.SelectedIndex = CDbl(mySetTax) - 1
                    TxtTaxrate.Value = myTaxrate
                    TxtReason.Text = ""
                    TxtTotalamount.Value = 0
                    TxtTotaltrade.Value = 0
                    TxtTotaltax.Value = 0
                    TxtTotalall.Value = 0


                    TxtOldmoney.Value = 0
                    TxtNewmoney.Value = 0
                    TxtNewdiff.Value = 0
                    TxtNewtax.Value = 0
                    TxtNewall.Value = 0
                    TxtTotalnovat.Value = 0
                    TxtComments.Text = ""
                    Call SetTemp()
                    Call SetTempSN()
                End If
            End With
            ' Closes the shared reader and connection on the normal path; the warning path already
            ' closed them before its early exit.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' Any failure lands here, including a failed Open, a bad query or a null column. The
            ' connection is closed and mChkLoop stays False, while fields filled before the
            ' failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

End Class
