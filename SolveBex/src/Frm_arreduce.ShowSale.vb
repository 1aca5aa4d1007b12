' ShowSale fills this form from a sale document chosen by its number, as the starting point of a
' new Arreducehead record. It first checks that the form's own document number is not already
' saved and that no Arreducehead row already refers to the sale; in either case it stops, the
' second time with a warning and a cleared form. Otherwise it copies the Salehead fields into the
' controls, turns each Saledetail line into an Arreducedetail grid row, loads the sale's serial
' numbers and lots into the form-level datasets myDataset and myDsArLot, and recalculates totals.
' All queries share one connection opened from myStrConn and the form's myConn, myCmd, mySqldr and
' myAdapter fields, and mChkLoop is held False while the controls are being set.
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

#Region "Shared Function"
    Private Sub ShowSale(ByVal SeekDoc As String) 'ข้อมูลเงื่อนไขการค้นหา Input.SeekDoc 
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        mChkLoop = False 'ไม่ตรวจสอบ Loop
        ' Provider classes follow myDatabasetype: 0 OleDb, 1 SqlClient, 2 MySQL; any other value
        ' leaves myConn and myCmd as they were from an earlier call.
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
        Dim Criteria As String = ""
        Dim SafeDoc As String = SeekDoc
        Dim SafeDocno As String = TxtDocno.Text
        ' Values are spliced into the SQL text, so they are escaped here: MySQL treats backslash
        ' as an escape character, so it is doubled for type 2 only, and single quotes are doubled
        ' for every type. Example for MySQL: A\B'C becomes A\\B''C.
        If myDatabasetype = 2 Then
            SafeDoc = SafeDoc.Replace("\", "\\")
            SafeDocno = SafeDocno.Replace("\", "\\")
        End If
        SafeDoc = SafeDoc.Replace("'", "''")
        SafeDocno = SafeDocno.Replace("'", "''")
        Try
            With myConn
                ' Closing first lets a connection left open by an earlier call be reopened with
                ' the current myStrConn.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' A row for the form's own document number means this reduction is already saved, so
            ' the sale is not loaded over it; mChkLoop is set back to True before leaving.
            Criteria = "Select * From Arreducehead Where Docno='" & SafeDocno & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Criteria
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the result set has rows whether or not Read is called; Read
            ' only positions the reader on the first row.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mySqldr.Close()
                myConn.Close()
                mChkLoop = True
                Exit Sub
            Else
                mySqldr.Close()
            End If


            ' A sale that already has a reduction document cannot be used again: the user is
            ' warned, the form fields are reset and the temp tables are rebuilt. On this path
            ' mChkLoop is left False.
            Criteria = "Select * From Arreducehead Where Saledoc='" & SafeDoc & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Criteria
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Closed before SetTemp and SetTempSN, which put their own connection in myConn.
                mySqldr.Close()
                myConn.Close()
                MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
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
                ' Tax type codes start at 1 and combo indexes at 0, so code 1 selects index 0; the
                ' same shift is applied to Saletype and Taxtype read from Salehead.
                ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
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
                SetTemp()
                SetTempSN()
                Exit Sub
            Else
                mySqldr.Close()
            End If
            ' No document is expected to have this number, so the fill yields an Arreducedetail
            ' table with the table's columns and no rows, ready to receive the copied sale lines.
            Criteria = "Select * From Arreducedetail Where Docno='XXXXXBLANKXXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Criteria, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Criteria, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Criteria, myConn)
            End Select
            Dim DSTemp As New DataSet
            myAdapter.Fill(DSTemp, "Arreducedetail")

            ' The reader on this header must be closed before the adapters below run on the same
            ' connection, which is why it is closed right after its last field is read.
            Criteria = "Select * From Salehead Where Docno='" & SafeDoc & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Criteria
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Fields are assigned straight from the reader, so a NULL column fails the
                ' conversion and sends control to the Catch with the form partly filled.
                TxtSaledoc.Text = mySqldr.Item("Docno")
                TxtSaleday.DateTime = mySqldr.Item("Days")
                TxtTaxdoc.Text = mySqldr.Item("Taxdoc")
                TxtArcode.Text = mySqldr.Item("Arcode")
                TxtArtitle.Text = mySqldr.Item("Artitle")
                TxtArname.Text = mySqldr.Item("Arname")
                TxtAraddr1.Text = mySqldr.Item("Araddr1")
                TxtAraddr2.Text = mySqldr.Item("Araddr2")
                TxtAremail.Text = mySqldr.Item("Aremail")
                TxtArtel.Text = mySqldr.Item("Artel")
                TxtArfax.Text = mySqldr.Item("Arfax")
                LbArtaxid.Text = mySqldr.Item("Artaxid")
                LbArbranchcode.Text = mySqldr.Item("Arbranchcode")
                ComboArpricetype.Text = mySqldr.Item("Arpricetype")
                ComboSaletype.SelectedIndex = CInt(mySqldr.Item("Saletype")) - 1
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1

                TxtTaxrate.Value = mySqldr.Item("Taxrate")
                TxtOldmoney.Value = mySqldr.Item("Totaltrade")
                TxtTotalreduce.Value = mySqldr.Item("Totalreducemoney")
                TxtComments.Text = mySqldr.Item("Comments")
                Dim Tempcode As String = mySqldr.Item("Arcode")
                TxtTotalnovat.Value = 0
                mySqldr.Close()
                Criteria = "Select * From Saledetail Where Docno='" & SafeDoc & "' Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Criteria, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Criteria, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Criteria, myConn)
                End Select
                Dim DSTemp2 As New DataSet
                myAdapter.Fill(DSTemp2, "Saledetail")
                Dim myNumrow As Integer = DSTemp2.Tables("Saledetail").Rows.Count
                If myNumrow > 0 Then
                    ' Each sale line becomes one reduction row. Quan and Sumprice are copied
                    ' twice, into Oldquan and Oldsumprice as well as Quan and Sumprice, so the row
                    ' starts with current values equal to the sale's while the Old columns keep
                    ' the sale's figures. Example: a line of 3 at 100 with Sumprice 300 starts as
                    ' Oldquan 3, Quan 3, Oldsumprice 300, Sumprice 300.
                    For i As Integer = 0 To myNumrow - 1
                        Dim MyRow As DataRow
                        MyRow = DSTemp.Tables("Arreducedetail").NewRow
                        MyRow.Item("Item") = DSTemp2.Tables("Saledetail").Rows(i).Item("Item")
                        MyRow.Item("Stcode") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stcode")
                        MyRow.Item("Stdes") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stdes")
                        MyRow.Item("Stgroupcode") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stgroupcode")
                        MyRow.Item("Stitem") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stitem")
                        MyRow.Item("Usecount") = DSTemp2.Tables("Saledetail").Rows(i).Item("Usecount")
                        MyRow.Item("Stcut") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stcut")
                        MyRow.Item("Locationcode") = DSTemp2.Tables("Saledetail").Rows(i).Item("Locationcode")
                        MyRow.Item("Cuttype") = DSTemp2.Tables("Saledetail").Rows(i).Item("Cuttype")
                        MyRow.Item("Costtype") = DSTemp2.Tables("Saledetail").Rows(i).Item("Costtype")
                        MyRow.Item("Stminus") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stminus")
                        MyRow.Item("SNtype") = DSTemp2.Tables("Saledetail").Rows(i).Item("SNtype")
                        MyRow.Item("SNshow") = DSTemp2.Tables("Saledetail").Rows(i).Item("SNshow")
                        MyRow.Item("Oldquan") = DSTemp2.Tables("Saledetail").Rows(i).Item("Quan")
                        MyRow.Item("Quan") = DSTemp2.Tables("Saledetail").Rows(i).Item("Quan")
                        MyRow.Item("Stquan") = DSTemp2.Tables("Saledetail").Rows(i).Item("Stquan")
                        MyRow.Item("Price") = DSTemp2.Tables("Saledetail").Rows(i).Item("Price")
                        MyRow.Item("Oldsumprice") = DSTemp2.Tables("Saledetail").Rows(i).Item("Sumprice")
                        MyRow.Item("Sumprice") = DSTemp2.Tables("Saledetail").Rows(i).Item("Sumprice")
                        MyRow.Item("Cost") = DSTemp2.Tables("Saledetail").Rows(i).Item("Cost")
                        MyRow.Item("Sumcost") = DSTemp2.Tables("Saledetail").Rows(i).Item("Sumcost")
                        MyRow.Item("Reduceitempercent") = DSTemp2.Tables("Saledetail").Rows(i).Item("Reduceitempercent")
                        MyRow.Item("Reduceitemmoney") = DSTemp2.Tables("Saledetail").Rows(i).Item("Reduceitemmoney")
                        MyRow.Item("Amount") = DSTemp2.Tables("Saledetail").Rows(i).Item("Amount")
                        MyRow.Item("Freestatus") = DSTemp2.Tables("Saledetail").Rows(i).Item("Freestatus")
                        MyRow.Item("Freelink") = DSTemp2.Tables("Saledetail").Rows(i).Item("Freelink")
                        MyRow.Item("Vatcalc") = DSTemp2.Tables("Saledetail").Rows(i).Item("Vatcalc")
                        DSTemp.Tables("Arreducedetail").Rows.Add(MyRow)
                    Next
                End If
                ' With no sale lines the grid is still bound, to the empty table.
                GridControl.DataSource = DSTemp.Tables("Arreducedetail")
                Criteria = "Select * From SaleSN Where Docno='" & SafeDoc & "'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Criteria, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Criteria, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Criteria, myConn)
                End Select
                ' myDataset and myDsArLot are form-level and replaced with new sets on each load,
                ' so serial numbers and lots of a previously shown sale are dropped.
                myDataset = New DataSet
                myDataset.Clear()
                myAdapter.Fill(myDataset, "mySN")
                ' The sale's lots, as its serial numbers above; they have the columns of Arreducelotno.
                Criteria = "Select * From Salelotno Where Docno='" & SafeDoc & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Criteria, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Criteria, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Criteria, myConn)
                End Select
                myDsArLot = New DataSet
                myDsArLot.Clear()
                ' The table is named Arreducelotno rather than Salelotno, so code that reads
                ' myDsArLot by that name finds the sale's lots.
                myAdapter.Fill(myDsArLot, "Arreducelotno")
                ' CalcAmount and CalcTax run only after the grid, serial and lot datasets have
                ' been filled, so whatever they read from the form reflects this sale.
                CalcAmount()
                CalcTax()
            Else
                ' No Salehead row matches the number: the form is reset to its defaults and the
                ' temp tables are rebuilt, the same as for a sale already reduced, but without a
                ' warning.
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
                ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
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
                SetTemp()
                SetTempSN()

            End If
            ' On the not-found path the reader is still open here; on the found path it was
            ' already closed, and closing it again has no effect.
            mySqldr.Close()
            myConn.Close()
            ' mChkLoop returns to True only when control reaches this point or the already-saved
            ' exit.
            mChkLoop = True 'กลับสู่สถานะตรวจสอบ Loop เสมอ
        Catch ex As Exception
            ' On any failure the error is shown and the connection closed, but mChkLoop stays
            ' False and controls set before the failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
