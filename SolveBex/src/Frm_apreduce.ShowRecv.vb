' Copies the document numbered SeekDoc from Recvhead and Recvdetail into this form as the starting
' point of a new Apreducedetail grid. ShowRecv first refuses a document that an Apreducehead row
' already references. It then fills the header controls, works out each line's Netstock from
' Stcard and Stcoderemain sums, reads the matching serial numbers, and builds the grid rows before
' calling CalcTax. Every query reuses the form-level myConn, myCmd, mySqldr and myAdapter objects
' one after another. Each reader is closed before the next command runs on the same open
' connection.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns


Partial Public Class Frm_apreduce
    Private Sub ShowRecv(ByVal SeekDoc As String)
        ' An empty document number returns before the Try block, so the connection is not touched
        ' and mChkLoop keeps its current value.
        If SeekDoc.Length = 0 Then Exit Sub
        ' mChkLoop stays False for the whole load and is set back to True in Finally on every
        ' later path, including the early Exit Sub.
        mChkLoop = False
        Dim myDatasetRecv, myDataset1 As DataSet
        ' myDatabasetype picks the provider: 0 for OleDb, 1 for SqlClient, 2 for MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' OleDb only supports positional "?" markers, while the other providers bind by name, so
        ' Mark("Docno") gives "?" for type 0 and "@Docno" for types 1 and 2. With OleDb the order
        ' of AddWithValue calls must match the order of markers in the SQL.
        Dim Mark As Func(Of String, String) = Function(ParamName As String) If(myDatabasetype = 0, "?", "@" & ParamName)
        Dim newrow As DataRow
        Dim mySqlstr As String = ""
        Dim i As Integer
        Dim Instocks, OutStocks As Decimal
        Dim j As Integer
        Dim k As Integer
        Dim Stremain As Decimal
        Try
            With myConn
                ' An open connection is closed first because ConnectionString cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mySqlstr = "Select * From Apreducehead Where Recvdoc=" & Mark("Recvdoc") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Recvdoc", SeekDoc)
                mySqldr = .ExecuteReader
            End With

            ' HasRows is true if any Apreducehead row already points at this document, and then
            ' the load stops with a warning.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.close()
                myConn.close()
                Exit Sub
            End If
            mySqldr.close()

            mySqlstr = "Select * From Recvhead Where Docno=" & Mark("Docno") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' The header controls are filled only when Recvhead has this Docno. Otherwise the
            ' method skips straight to closing the connection and calling CalcTax, leaving the
            ' controls as they were.
            If mySqldr.HasRows = True Then
                TxtRecvdoc.Text = mySqldr.Item("Docno")
                TxtPodoc.Text = mySqldr.Item("Podoc")
                TxtRecvday.DateTime = mySqldr.Item("Days")
                TxtApcode.Text = mySqldr.Item("Apcode")
                TxtAptitle.Text = mySqldr.Item("Aptitle")
                TxtApname.Text = mySqldr.Item("Apname")
                TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                TxtApemail.Text = mySqldr.Item("Apemail")
                TxtAptel.Text = mySqldr.Item("Aptel")
                TxtApfax.Text = mySqldr.Item("Apfax")
                LbAptaxid.Text = mySqldr.Item("Aptaxid")
                LbApbranchcode.Text = mySqldr.Item("Apbranchcode")
                ' Buytype is stored starting at 1, but combo indexes start at 0, so a stored 2
                ' selects index 1. Taxtype below works the same way.
                ComboBuytype.SelectedIndex = CInt(mySqldr.Item("Buytype")) - 1

                TxtDateline.DateTime = mySqldr.Item("Dateline")
                ComboTaxtype.SelectedIndex = CInt(mySqldr.Item("Taxtype")) - 1
                TxtOldmoney.Value = mySqldr.Item("Totaltrade")
                TxtTotalreduce.Value = mySqldr.Item("Totalreducemoney")
                TxtComments.Text = mySqldr.Item("Comments")

                ' The no-VAT total is cleared here so that CalcTax can compute it after the grid
                ' is filled.
                TxtTotalnovat.Value = 0

                'Total NoVat

                mySqldr.Close()


                'RecvDetail
                mySqlstr = "Select Recvdetail.*,Quan As Netstock From Recvdetail Where Docno=" & Mark("Docno") & " Order By Item"

                ' Aliasing Quan as Netstock gives the DataTable a Netstock column, which the loop
                ' below then overwrites with the computed stock.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
                End Select
                ' The adapter uses myConn, which is already open, so Fill leaves it open for the
                ' queries that follow.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)

                myDatasetRecv = New DataSet
                myAdapter.Fill(myDatasetRecv, "Recvdetail")

                'Apreducedetail
                mySqlstr = "Select Apreducedetail.*,Quan As Netstock From Apreducedetail Where Docno='Blank'"

                ' The literal 'Blank' filter is used to get the Apreducedetail column layout into
                ' myDataset1. Any rows whose Docno really is 'Blank' would also be loaded.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
                End Select

                myDataset1 = New DataSet
                myAdapter.Fill(myDataset1, "Apreducedetail")

                ' Each receipt line's Netstock is recalculated from current stock data before the
                ' line is checked at the next loop.
                For i = 0 To myDatasetRecv.Tables("Recvdetail").Rows.Count - 1

                    Instocks = 0
                    OutStocks = 0

                    'Calc Netstock
                    mySqlstr = "Select Sum(Instock) As Instocks,Sum(Outstock) As Outstocks From Stcard Where Stcode=" & Mark("Stcode") & " "
                    ' For SNtype "N" lines, the Stcard sum is limited to the line's location and
                    ' to rows whose Refdoc is this document. Other lines sum every Stcard row for
                    ' the Stcode.
                    If myDatasetRecv.Tables("Recvdetail").Rows(i).Item("SNtype") = "N" Then
                        mySqlstr &= " And Locationcode=" & Mark("Locationcode") & " And Refdoc=" & Mark("Refdoc") & " "
                    End If
                    ' Parameters are added in the same order as the markers (Stcode, Locationcode,
                    ' Refdoc), which OleDb needs.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stcode"))
                        If myDatasetRecv.Tables("Recvdetail").Rows(i).Item("SNtype") = "N" Then
                            .Parameters.AddWithValue("@Locationcode", myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Locationcode"))
                            .Parameters.AddWithValue("@Refdoc", TxtRecvdoc.Text)
                        End If
                        mySqldr = .ExecuteReader
                    End With

                    ' An aggregate with no matching rows still returns one row, with NULL sums, so
                    ' the IsDBNull checks keep the values at 0.
                    mySqldr.Read()
                    If mySqldr.HasRows Then
                        If Not IsDBNull(mySqldr.Item("Instocks")) Then
                            Instocks = mySqldr.Item("Instocks")
                        End If
                        If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                            OutStocks = mySqldr.Item("Outstocks")
                        End If
                    End If
                    mySqldr.Close()

                    Stremain = 0

                    ' Stcoderemain is always summed by Stcode and Locationcode, whatever the
                    ' SNtype.
                    mySqlstr = "Select Sum(Stremain) As ChkStremain From Stcoderemain  Where Stcode=" & Mark("Stcode") & " And Locationcode=" & Mark("Locationcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySqlstr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stcode", myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stcode"))
                        .Parameters.AddWithValue("@Locationcode", myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Locationcode"))
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()

                    If mySqldr.HasRows Then
                        If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                            Stremain = mySqldr.Item("ChkStremain")
                        End If
                    End If
                    mySqldr.Close()

                    ' For example, Instocks 10, OutStocks 4 and Stremain 2 give a Netstock of 8.
                    myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Netstock") = (Instocks - OutStocks) + Stremain

                Next


                'Chk SN
                mySqlstr = "SELECT S.Refdoc As Docno,R.Item,S.Inseries As SN,R.SNLocation, S.SNstatus As Chktype,S.Stcarditem "
                ' Only Stcard serials with SNstatus 'Y' whose Inseries matches an RecvSN serial
                ' for this document are returned, one row per serial, tagged with the receipt line
                ' Item.
                mySqlstr &= " FROM RecvSN As R LEFT JOIN Stcard As S ON R.Docno=S.Refdoc WHERE S.SNstatus='Y' "
                mySqlstr &= " And Refdoc=" & Mark("Refdoc") & " And R.SN=S.Inseries"

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlstr, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlstr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", TxtRecvdoc.Text)

                ' myDataset is a form-level field, and it is replaced here with the serial list.
                myDataset = New DataSet
                myAdapter.Fill(myDataset, "mySN")

                For i = 0 To myDatasetRecv.Tables("Recvdetail").Rows.Count - 1

                    ' A line with Stminus "N" and no positive Netstock is shown as a warning
                    ' prefixed by its Stcode and is left out of the grid. Every other line is
                    ' copied.
                    If myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stminus") = "N" And myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Netstock") <= 0 Then
                        MessageBox.Show(myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stcode") & mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else

                        newrow = myDataset1.Tables("Apreducedetail").NewRow
                        newrow.Item("Item") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Item")
                        newrow.Item("Stcode") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stcode")
                        newrow.Item("Stdes") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stdes")
                        newrow.Item("Stgroupcode") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stgroupcode")
                        newrow.Item("Stitem") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stitem")
                        newrow.Item("Usecount") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Usecount")
                        newrow.Item("Stcut") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stcut")
                        newrow.Item("Locationcode") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Locationcode")
                        newrow.Item("Cuttype") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Cuttype")
                        newrow.Item("Costtype") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Costtype")
                        newrow.Item("Stminus") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stminus")
                        newrow.Item("SNtype") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("SNtype")
                        newrow.Item("SNshow") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("SNshow")
                        ' Oldquan keeps the received quantity so the new Quan can differ from it.
                        newrow.Item("Oldquan") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Quan")
                        newrow.Item("Vatcalc") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Vatcalc")

                        ' For serial-tracked lines, Quan is the count of mySN rows with the same
                        ' Item, and the costs are rebuilt from it. For example, Cost 50, 3 serials
                        ' and Reduceitemmoney 10 give Quan 3, Sumcost 150 and Amount 140.
                        If myDatasetRecv.Tables("Recvdetail").Rows(i).Item("SNtype") = "Y" Then
                            j = 0
                            For k = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                If myDataset.Tables("mySN").Rows(k).Item("Item") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Item") Then
                                    j = j + 1
                                End If
                            Next
                            newrow.Item("Quan") = j
                            newrow.Item("Sumcost") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Cost") * j
                            newrow.Item("Amount") = (myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Cost") * j) - myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Reduceitemmoney")
                        Else
                            ' Lines without serial tracking copy the received quantity and totals
                            ' unchanged.
                            newrow.Item("Quan") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Quan")
                            newrow.Item("Sumcost") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Sumcost")
                            newrow.Item("Amount") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Amount")

                        End If

                        newrow.Item("Stquan") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Stquan")
                        newrow.Item("Cost") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Cost")
                        ' Oldsumcost always holds the received Sumcost, even when Sumcost was
                        ' recomputed from the serial count above.
                        newrow.Item("Oldsumcost") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Sumcost")
                        newrow.Item("Reduceitempercent") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Reduceitempercent")
                        newrow.Item("Reduceitemmoney") = myDatasetRecv.Tables("Recvdetail").Rows(i).Item("Reduceitemmoney")
                        myDataset1.Tables("Apreducedetail").Rows.Add(newrow)
                    End If

                Next

                ' The grid is bound to the built table, so later edits in the grid change
                ' myDataset1's rows.
                GridControl.DataSource = myDataset1.Tables("Apreducedetail")


            End If

            ' On the not-found path, this closes the Recvhead reader. On the found path, the
            ' reader was already closed after the last loop query.
            mySqldr.Close()
            myConn.Close()

            ' CalcTax runs only after a normal pass, including when Recvhead had no row. It does
            ' not run after the duplicate warning or an exception.
            Call CalcTax()

        Catch ex As Exception
            ' Any failure in a query, a conversion or a DBNull assignment ends the load here,
            ' leaving the controls and grid filled only up to that point.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' Close on an already-closed ADO.NET connection does nothing, so closing again here is
            ' harmless after the earlier closes.
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub

End Class
