' Loads one saved sale document into the form for editing. It picks provider classes from
' myDatabasetype and opens the shared connection. A data reader then fetches the header row and
' its columns are copied into the form controls. The shared adapter then fills separate datasets
' for detail lines, serial numbers, reductions, lot numbers and cash entries. Because myConn,
' myCmd, mySqldr and myAdapter are form-level and shared, the reader has to be closed before any
' adapter runs on the same connection.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekDoc is the document number; an empty string returns at once, leaving the form and
    ''' mChkLoop unchanged.
    ''' </summary>
    Public Sub ShowSale(ByVal SeekDoc As String)
        Dim mydataset As DataSet

        If SeekDoc.Length = 0 Then Exit Sub
        ' Cleared first so any code that checks it sees the load as unfinished until the end of
        ' the Try block sets it back to True.
        mChkLoop = False
        'Select Connection
        Select Case myDatabasetype
            ' Type 0 uses OleDb, 1 SqlClient and 2 the MySQL connector; the same three-way choice
            ' repeats before every adapter below.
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

        Dim mySQL As String = ""

        Dim safeDoc As String = SeekDoc
        ' MySQL treats a backslash in a string literal as an escape, so it is doubled for that
        ' provider only; every single quote is then doubled so it stays inside the quoted literal,
        ' e.g. A'1\2 on MySQL becomes A''1\\2.
        If myDatabasetype = 2 Then safeDoc = safeDoc.Replace("\", "\\")
        safeDoc = safeDoc.Replace("'", "''")

        Try
            With myConn
                ' A new ConnectionString cannot be set while the connection is open, so a
                ' connection left open by earlier code is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only header rows whose Salestatus is 'X' match; a document with any other status
            ' yields no row and the fields are left as they were.
            mySQL = "Select * " & _
                       "From Salehead " & _
                       "Where Docno='" & safeDoc & "' And Salestatus ='X' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row; HasRows then tells whether the query matched at all,
            ' and when it is false only the cash query below still runs.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")

                With mySqldr
                    ' Each column is assigned straight to its control; a NULL column cannot
                    ' convert to text, a date or a number, so it raises an exception that the
                    ' Catch block reports, leaving mChkLoop False.
                    TxtDocno.Text = .Item("Docno")
                    TxtRefdoc.Text = .Item("Refdoc")
                    TxtDays.DateTime = .Item("Days")
                    TxtTimes.Text = .Item("Times")

                    TxtArcode.Text = .Item("Arcode")
                    TxtArtitle.Text = .Item("Artitle")
                    TxtArname.Text = .Item("Arname")
                    TxtAraddr1.Text = .Item("Araddr1")
                    TxtAraddr2.Text = .Item("Araddr2")
                    TxtAremail.Text = .Item("Aremail")
                    TxtArtel.Text = .Item("Artel")
                    TxtArfax.Text = .Item("Arfax")
                    TxtArtaxid.Text = .Item("Artaxid")

                    TxtArbranchcode.Text = .Item("Arbranchcode")
                    ComboArpricetype.Text = .Item("Arpricetype")
                    ComboArmember.Text = .Item("Armember")
                    TxtPromotioncode.Text = .Item("Promotioncode")
                    ' Stored codes start at 1 while combo indexes start at 0, so a Saletype of 2
                    ' selects index 1; Taxtype below uses the same shift.
                    ComboSaletype.SelectedIndex = CInt(.Item("Saletype")) - 1

                    TxtDateline.DateTime = .Item("Dateline")
                    TxtSendday.DateTime = .Item("Sendday")
                    ComboTaxtype.SelectedIndex = CInt(.Item("Taxtype")) - 1
                    TxtTaxdoc.Text = .Item("Taxdoc")
                    TxtTaxrate.Value = .Item("Taxrate")
                    TxtPersoncode.Text = .Item("Personcode")

                    TxtTotalamount.Value = .Item("Totalamount")
                    TxtTotalreducepercent.Value = .Item("Totalreducepercent")
                    TxtTotalreducemoney.Value = .Item("Totalreducemoney")
                    TxtTotalpromotion.Value = .Item("Totalpromotion")
                    TxtTotalall.Value = .Item("Totalall")

                    TxtTotaltrade.Value = .Item("Totaltrade")
                    TxtTotaltax.Value = .Item("Totaltax")
                    TxtRefdeposit.Text = .Item("Refdeposit")
                    TxtTotaldeposit.Value = .Item("Totaldeposit")
                    TxtTotalremain.Value = .Item("Totalremain")
                    TxtTotalnovat.Value = .Item("Totalnovat")

                    TxtComments.Text = .Item("Comments")
                End With


                ' Closed here because the adapters below run new commands on the same connection,
                ' which will not accept another command while a reader is open.
                mySqldr.Close()
                'Search Detail
                mySQL = "Select * From Saledetail Where Docno='" & safeDoc & "' Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select

                mydataset = New DataSet
                ' Fill leaves an already open connection open, so the later fills reuse it until
                ' the explicit Close at the end.
                myAdapter.Fill(mydataset, "Saledetail")
                ' The grid is bound to the detail DataTable itself, replacing any earlier data
                ' source.
                GridControl.DataSource = mydataset.Tables("Saledetail")

                'Sale Serial
                mySQL = "Select * From SaleSN Where Docno='" & safeDoc & "'"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                ' Fresh datasets replace those of any earlier document, so serials, reductions and
                ' lots from a prior load do not carry over; inside this dataset the serial table
                ' is named mySN.
                myDsSaleSN = New DataSet
                myAdapter.Fill(myDsSaleSN, "mySN")

                'SaleReduce
                mySQL = "Select * From Salereduce Where Docno='" & safeDoc & "' Order by Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                myDsreduce = New DataSet
                myAdapter.Fill(myDsreduce, "Salereduce")

                'Load SaleLotNo
                mySQL = "Select * From Salelotno Where Docno='" & safeDoc & "' "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
                End Select
                myDsSaleLot = New DataSet
                myAdapter.Fill(myDsSaleLot, "Salelotno")
            End If
            ' On the matched path the reader was already closed above; on the unmatched path this
            ' is where it closes before the cash query.
            mySqldr.Close()

            'Load Cash
            mySQL = "Select * From View_cash Where Refdoc='" & safeDoc & "' And Srcdoc='" & Me.Name & "' "
            ' Cash rows load whether or not a header was found, filtered by Refdoc equal to the
            ' document number and Srcdoc equal to this form's Name.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            myDsCash = New DataSet
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()
            ' Reached only when every query and assignment succeeded.
            mChkLoop = True
        Catch ex As Exception
            ' Any failure shows the message after mErrorMsg and closes the connection; mChkLoop
            ' stays False and controls filled before the failure keep their new values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

End Class
