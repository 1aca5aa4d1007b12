' Loads stock, customer and supplier tables from the connected database into grids on the export
' form, one group per ticked check box. For each table it runs two queries over one open
' connection. The first is a query filtered on a fixed literal key, which gives a result carrying
' the table's columns. The second is a full query sorted by key, whose rows are then copied field
' by field into the first result. The grids are bound to those copies, and a progress bar advances
' one step per table. Every connection, command and adapter class is chosen by the same
' database-type field, so all branches must agree.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_exportdata
    Inherits Form

    ''' <summary>
    ''' Fills up to thirteen grid tables in a fixed order: four stock tables, then five customer
    ''' tables, then four supplier tables, each group only when its box is ticked. Any exception
    ''' stops the remaining loads and shows a warning. Grids bound before the failure keep their
    ''' data, while the table being copied at that moment is never bound.
    ''' </summary>
    Private Sub Selectdata()
        ' Type 0 uses OLE DB, 1 uses the SQL Server client and 2 uses MySQL, and every adapter
        ' below repeats this mapping. A value outside 0 to 2 leaves myConn as it already was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        ' Holds the full, sorted query results exactly as Fill returns them; it is only read from,
        ' as the source of the row copies.
        Dim DS As DataSet
        ' Holds the tables the grids display; each one gets its columns from the filtered query
        ' and its rows from the copy loops.
        Dim DT As DataSet
        ' i walks the source rows; myMax is the loop's starting index and is reset to 0 before
        ' every table.
        Dim i, myMax As Integer
        ' Reused for each new row built in the copy loops; a row belongs to the DT table that
        ' created it.
        Dim DR As DataRow
        ' Rebuilt before each Fill; every adapter gets a new command holding the current text.
        Dim myQuery As String = ""
        ' Total number of table loads requested, used as the progress bar's maximum.
        Dim ProcessNo As Integer


        ' Everything from opening the connection to the last grid binding sits in one Try, so a
        ' failure in any table ends the whole load.
        Try
            ' The wait cursor is reset in the Catch and again after the Try, so both paths restore
            ' the arrow.
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' Changing ConnectionString on an open connection is not allowed, so any open
                ' state is closed before the string is assigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                ' Opened once here, so every Fill below reuses it: an adapter whose connection is
                ' already open leaves it open after filling.
                .Open()
            End With
            'STEPขั้นตอนการโหลดข้อมูล
            DS = New DataSet
            ' New DataSets on each call mean Fill always creates fresh tables, rather than adding
            ' rows to tables left from an earlier run under the same names.
            DT = New DataSet

            ' The bar starts at zero each time, so repeated loads do not continue from the
            ' previous run's value.
            ProgressBar.Minimum = 0
            ProgressBar.Value = 0
            ProcessNo = 0
            ' Each ticked group adds the number of tables it loads. The supplier group loads four
            ' tables: Apcode, Apcontact, Apgroupcode and Apphone.
            If ChbAp.Checked = True Then ProcessNo += 4
            ' The customer group loads five tables: Arcode, Arcontact, Argroupcode, Armember and
            ' Arphone.
            If ChbAr.Checked = True Then ProcessNo += 5
            ' The stock group loads four tables. With all three boxes ticked, the total is 4 + 5 +
            ' 4 = 13; with only customers ticked, it is 5.
            If ChbSt.Checked = True Then ProcessNo += 4

            ' When no box is ticked, Maximum is 0, no group runs, and the bar simply stays at 0.
            ProgressBar.Maximum = ProcessNo

            'Create Table
            If ChbSt.Checked = True Then
                'Stcodemain
                myQuery = "Select * From Stcodemain Where Stcode='XXXXBLANKXXXX' "
                ' The filter on a fixed literal key makes Fill create the DT table with the
                ' Stcodemain columns. Any row that did match the literal would stay in front of
                ' the copied rows.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' DT has no Stcodemain table yet, so Fill creates it from the result's columns;
                ' later Fills on other names add further tables beside it.
                myAdapter.Fill(DT, "Stcodemain")


                ' Sorting by Stcode makes the copied rows, and so the grid, appear in code order.
                myQuery = "Select * From Stcodemain "
                myQuery += "order by Stcode "
                ' This is a new adapter for the full query, built from the same type mapping as
                ' the connection. A mismatched branch would pair a command with the wrong
                ' connection class.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full result goes into DS under the same table name as in DT, and the loop
                ' below reads it by that name.
                myAdapter.Fill(DS, "Stcodemain")
                ' Setting myMax to 0 makes the loop cover every row. An empty table gives 0 To -1,
                ' and the loop body never runs.
                myMax = 0
                ' For example, 3 source rows give i = 0, 1 and 2, and DT gains exactly three
                ' copied rows.
                For i = myMax To DS.Tables("Stcodemain").Rows.Count - 1
                    ' NewRow builds a detached row with the DT table's columns. Both tables come
                    ' from Select * on Stcodemain, so any column not named in this list stays
                    ' DBNull in the copy.
                    DR = DT.Tables("Stcodemain").NewRow
                    ' Values are copied as objects, so DBNull passes through unchanged. A column
                    ' name missing from the source raises an exception that ends the load in the
                    ' Catch.
                    DR("Stcode") = DS.Tables("Stcodemain").Rows(i).Item("Stcode")
                    DR("Stbarcode") = DS.Tables("Stcodemain").Rows(i).Item("Stbarcode")
                    DR("Stdes") = DS.Tables("Stcodemain").Rows(i).Item("Stdes")
                    DR("Stgroupcode") = DS.Tables("Stcodemain").Rows(i).Item("Stgroupcode")
                    DR("Minquan") = DS.Tables("Stcodemain").Rows(i).Item("Minquan")
                    DR("Maxquan") = DS.Tables("Stcodemain").Rows(i).Item("Maxquan")
                    DR("Cuttype") = DS.Tables("Stcodemain").Rows(i).Item("Cuttype")
                    DR("Costtype") = DS.Tables("Stcodemain").Rows(i).Item("Costtype")
                    DR("Stdcost") = DS.Tables("Stcodemain").Rows(i).Item("Stdcost")
                    DR("Stcount") = DS.Tables("Stcodemain").Rows(i).Item("Stcount")
                    DR("Locationmain") = DS.Tables("Stcodemain").Rows(i).Item("Locationmain")
                    DR("Expdate") = DS.Tables("Stcodemain").Rows(i).Item("Expdate")
                    DR("Brandcode") = DS.Tables("Stcodemain").Rows(i).Item("Brandcode")
                    DR("Colorcode") = DS.Tables("Stcodemain").Rows(i).Item("Colorcode")
                    DR("Classcode") = DS.Tables("Stcodemain").Rows(i).Item("Classcode")
                    DR("Stmodel") = DS.Tables("Stcodemain").Rows(i).Item("Stmodel")
                    DR("Stsize") = DS.Tables("Stcodemain").Rows(i).Item("Stsize")
                    DR("SNtype") = DS.Tables("Stcodemain").Rows(i).Item("SNtype")
                    DR("Stpicture") = DS.Tables("Stcodemain").Rows(i).Item("Stpicture")
                    DR("Stminus") = DS.Tables("Stcodemain").Rows(i).Item("Stminus")
                    DR("Stcomments") = DS.Tables("Stcodemain").Rows(i).Item("Stcomments")
                    DR("Stdayprocess") = DS.Tables("Stcodemain").Rows(i).Item("Stdayprocess")
                    DR("Saleacc") = DS.Tables("Stcodemain").Rows(i).Item("Saleacc")
                    DR("Buyacc") = DS.Tables("Stcodemain").Rows(i).Item("Buyacc")
                    ' The last copied field; a column added to Stcodemain later is not carried
                    ' over unless it is listed here.
                    DR("Vatcalc") = DS.Tables("Stcodemain").Rows(i).Item("Vatcalc")

                    ' Rows added this way are marked Added. The DS rows stay Unchanged after Fill,
                    ' so only DT reflects the copy as new data.
                    DT.Tables("Stcodemain").Rows.Add(DR)
                Next
                ' The grid is bound to the copy in DT, not to DS, so what it shows is exactly the
                ' columns copied above.
                GridControlStcodemain.DataSource = DT.Tables("Stcodemain")
                ' This is the first of the four stock steps.
                ProgressBar.Value = ProgressBar.Value + 1



                'Stcodecount


                myQuery = "Select * From Stcodecount Where Stcode='XXXXBLANKXXXX'"
                ' Same pattern as for Stcodemain: the literal-key query gives DT a Stcodecount
                ' table with that table's columns.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Stcodecount table in DT, beside Stcodemain.
                myAdapter.Fill(DT, "Stcodecount")

                ' The full item list for every stock code.
                myQuery = "Select * From Stcodecount "
                ' Sorting by Stcode and then Stitem keeps all items of one code together and in
                ' item order in the copy.
                myQuery += "order by Stcode , Stitem "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full Stcodecount result lands in DS under the same name the loop reads.
                myAdapter.Fill(DS, "Stcodecount")

                ' The index restarts at 0 for this table; the counter from the previous loop is
                ' not reused.
                myMax = 0
                For i = myMax To DS.Tables("Stcodecount").Rows.Count - 1

                    ' Only the ten listed fields are copied; any other Stcodecount column keeps
                    ' its default in the new row.
                    DR = DT.Tables("Stcodecount").NewRow
                    DR("Barcodeitem") = DS.Tables("Stcodecount").Rows(i).Item("Barcodeitem")
                    DR("Stcode") = DS.Tables("Stcodecount").Rows(i).Item("Stcode")
                    DR("Stitem") = DS.Tables("Stcodecount").Rows(i).Item("Stitem")
                    DR("Usecount") = DS.Tables("Stcodecount").Rows(i).Item("Usecount")
                    DR("Stcut") = DS.Tables("Stcodecount").Rows(i).Item("Stcut")
                    ' The five price fields PriceA to PriceE are copied as they are, with no
                    ' conversion or rounding.
                    DR("PriceA") = DS.Tables("Stcodecount").Rows(i).Item("PriceA")
                    DR("PriceB") = DS.Tables("Stcodecount").Rows(i).Item("PriceB")
                    DR("PriceC") = DS.Tables("Stcodecount").Rows(i).Item("PriceC")
                    DR("PriceD") = DS.Tables("Stcodecount").Rows(i).Item("PriceD")
                    DR("PriceE") = DS.Tables("Stcodecount").Rows(i).Item("PriceE")


                    ' Rows are appended in the sorted order of the full query.
                    DT.Tables("Stcodecount").Rows.Add(DR)
                Next
                ' The count grid is bound only after all rows are copied.
                GridControlStcodecount.DataSource = DT.Tables("Stcodecount")
                ' This is the second stock step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Stgroupcode

                myQuery = "Select * From Stgroupcode Where Stgroupcode='XXXXBLANKXXXX'"
                ' Gives DT a Stgroupcode table with the group table's columns.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The DT table name matches the source table name, which is also used for the grid
                ' below.
                myAdapter.Fill(DT, "Stgroupcode")

                ' All stock groups.
                myQuery = "Select * From Stgroupcode "
                ' Sorted by group code.
                myQuery += "order by Stgroupcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' Fills the source table that the copy loop reads.
                myAdapter.Fill(DS, "Stgroupcode")

                myMax = 0
                ' An empty group table leaves DT's copy empty, and the grid is still bound.
                For i = myMax To DS.Tables("Stgroupcode").Rows.Count - 1

                    DR = DT.Tables("Stgroupcode").NewRow
                    ' Group code, description and the two account fields are the only values
                    ' carried into the copy.
                    DR("Stgroupcode") = DS.Tables("Stgroupcode").Rows(i).Item("Stgroupcode")
                    DR("Stgroupdes") = DS.Tables("Stgroupcode").Rows(i).Item("Stgroupdes")
                    DR("Saleacc") = DS.Tables("Stgroupcode").Rows(i).Item("Saleacc")
                    DR("Buyacc") = DS.Tables("Stgroupcode").Rows(i).Item("Buyacc")

                    ' Each copied group becomes a new Added row in DT.
                    DT.Tables("Stgroupcode").Rows.Add(DR)
                Next
                ' Stgroupcode is bound to its own grid, separate from the item grid.
                GridControlStgroupcode.DataSource = DT.Tables("Stgroupcode")
                ' This is the third stock step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Location
                myQuery = "Select * From Locationcode Where Locationcode='XXXXBLANKXXXX'"
                ' Gives DT a Locationcode table with the location table's columns.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' DT now holds up to four stock tables, each named after its source table.
                myAdapter.Fill(DT, "Locationcode")

                ' All locations.
                myQuery = "Select * From Locationcode "
                ' Sorted by location code.
                myQuery += "order by Locationcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full location list goes into DS.
                myAdapter.Fill(DS, "Locationcode")

                myMax = 0
                ' For example, five locations give i = 0 to 4.
                For i = myMax To DS.Tables("Locationcode").Rows.Count - 1

                    DR = DT.Tables("Locationcode").NewRow
                    ' Only the code and description are copied.
                    DR("Locationcode") = DS.Tables("Locationcode").Rows(i).Item("Locationcode")
                    DR("Locationdes") = DS.Tables("Locationcode").Rows(i).Item("Locationdes")

                    DT.Tables("Locationcode").Rows.Add(DR)
                Next
                ' The location grid is bound after its two-field copy.
                GridControlLocationcode.DataSource = DT.Tables("Locationcode")
                ' This is the fourth and last stock step; with the stock group ticked, the bar now
                ' stands at 4.
                ProgressBar.Value = ProgressBar.Value + 1
            End If
            'END Progess



            'Start Progess
            If ChbAr.Checked = True Then

                'Create Table
                'Arcode
                myQuery = "Select * From Arcode Where Arcode='XXXXBLANKXXXX' "
                ' The customer group starts here. It follows the same two-query pattern, beginning
                ' with the customer master.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Arcode table in DT with the customer master's columns.
                myAdapter.Fill(DT, "Arcode")

                ' The full customer list.
                myQuery = "Select * From Arcode "
                ' Sorted by customer code.
                myQuery += "order by Arcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full customer result goes into DS.
                myAdapter.Fill(DS, "Arcode")

                'ArcodeDS
                myMax = 0
                ' Every customer row is copied, in code order.
                For i = myMax To DS.Tables("Arcode").Rows.Count - 1

                    DR = DT.Tables("Arcode").NewRow
                    ' Twenty-five fields are copied, including credit limits, price type, map
                    ' coordinates and the account code; any unlisted column stays DBNull.
                    DR("Arcode") = DS.Tables("Arcode").Rows(i).Item("Arcode")
                    DR("Artitle") = DS.Tables("Arcode").Rows(i).Item("Artitle")
                    DR("Arname") = DS.Tables("Arcode").Rows(i).Item("Arname")
                    DR("Arcallname") = DS.Tables("Arcode").Rows(i).Item("Arcallname")
                    DR("Argroupcode") = DS.Tables("Arcode").Rows(i).Item("Argroupcode")
                    DR("Araddr1") = DS.Tables("Arcode").Rows(i).Item("Araddr1")
                    DR("Araddr2") = DS.Tables("Arcode").Rows(i).Item("Araddr2")
                    DR("Ardocaddr1") = DS.Tables("Arcode").Rows(i).Item("Ardocaddr1")
                    DR("Ardocaddr2") = DS.Tables("Arcode").Rows(i).Item("Ardocaddr2")
                    DR("Aremail") = DS.Tables("Arcode").Rows(i).Item("Aremail")
                    DR("Arwebsite") = DS.Tables("Arcode").Rows(i).Item("Arwebsite")
                    DR("Arbirthday") = DS.Tables("Arcode").Rows(i).Item("Arbirthday")
                    DR("Arsex") = DS.Tables("Arcode").Rows(i).Item("Arsex")
                    DR("Arlevel") = DS.Tables("Arcode").Rows(i).Item("Arlevel")
                    DR("Arpricetype") = DS.Tables("Arcode").Rows(i).Item("Arpricetype")
                    DR("Arcreditmoney") = DS.Tables("Arcode").Rows(i).Item("Arcreditmoney")
                    DR("Arcreditday") = DS.Tables("Arcode").Rows(i).Item("Arcreditday")
                    DR("Armember") = DS.Tables("Arcode").Rows(i).Item("Armember")
                    DR("Arcomments") = DS.Tables("Arcode").Rows(i).Item("Arcomments")
                    DR("Arpicture") = DS.Tables("Arcode").Rows(i).Item("Arpicture")
                    DR("Latitude") = DS.Tables("Arcode").Rows(i).Item("Latitude")
                    DR("Longitude") = DS.Tables("Arcode").Rows(i).Item("Longitude")
                    DR("Artaxid") = DS.Tables("Arcode").Rows(i).Item("Artaxid")
                    DR("Arbranchcode") = DS.Tables("Arcode").Rows(i).Item("Arbranchcode")
                    DR("Acccode") = DS.Tables("Arcode").Rows(i).Item("Acccode")
                    ' Each copied customer is added as a new row.
                    DT.Tables("Arcode").Rows.Add(DR)
                Next
                ' The customer grid shows DT's copy.
                GridControlArcode.DataSource = DT.Tables("Arcode")
                ' This is the first of five customer steps; if stock was also ticked, the bar
                ' reaches 5 of 13 here.
                ProgressBar.Value = ProgressBar.Value + 1

                'Arcontact
                myQuery = "Select * From Arcontact Where Arcode='XXXXBLANKXXXX' "
                ' Contacts use the customer code as their filter column.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Arcontact table in DT.
                myAdapter.Fill(DT, "Arcontact")

                ' All contacts for all customers.
                myQuery = "Select * From Arcontact "
                ' Sorted by customer code only, so several contacts of one customer stay in the
                ' order the database returns them.
                myQuery += "order by Arcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full contact list goes into DS.
                myAdapter.Fill(DS, "Arcontact")

                'ArcontactDS
                myMax = 0
                ' The index restarts at 0 for the contacts.
                For i = myMax To DS.Tables("Arcontact").Rows.Count - 1

                    DR = DT.Tables("Arcontact").NewRow
                    ' The customer code and six contact fields are copied per row.
                    DR("Arcode") = DS.Tables("Arcontact").Rows(i).Item("Arcode")
                    DR("Arcontacttitle") = DS.Tables("Arcontact").Rows(i).Item("Arcontacttitle")
                    DR("Arcontactname") = DS.Tables("Arcontact").Rows(i).Item("Arcontactname")
                    DR("Arcontactposition") = DS.Tables("Arcontact").Rows(i).Item("Arcontactposition")
                    DR("Arcontactbirthday") = DS.Tables("Arcontact").Rows(i).Item("Arcontactbirthday")
                    DR("Arcontacttel") = DS.Tables("Arcontact").Rows(i).Item("Arcontacttel")
                    DR("Arcontactmail") = DS.Tables("Arcontact").Rows(i).Item("Arcontactmail")
                    ' Each contact becomes an Added row in DT.
                    DT.Tables("Arcontact").Rows.Add(DR)
                Next
                ' Contacts get their own grid, not linked to the customer grid in this code.
                GridControlArcontact.DataSource = DT.Tables("Arcontact")
                ' This is the second customer step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Argroupcode
                myQuery = "Select * From Argroupcode where Argroupcode = 'XXXXBANKXXXX'"
                ' Customer groups use the same pattern, filtered on a literal group code.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Argroupcode table in DT.
                myAdapter.Fill(DT, "Argroupcode")

                ' All customer groups.
                myQuery = "Select * From Argroupcode "
                ' Sorted by group code.
                myQuery += "order by Argroupcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full group list goes into DS.
                myAdapter.Fill(DS, "Argroupcode")

                'ArgroupcodeDS
                myMax = 0
                ' An empty group table skips the loop.
                For i = myMax To DS.Tables("Argroupcode").Rows.Count - 1

                    DR = DT.Tables("Argroupcode").NewRow
                    ' Only the group code and its description are copied.
                    DR("Argroupcode") = DS.Tables("Argroupcode").Rows(i).Item("Argroupcode")
                    DR("Argroupdes") = DS.Tables("Argroupcode").Rows(i).Item("Argroupdes")
                    ' Each group is added to the DT copy.
                    DT.Tables("Argroupcode").Rows.Add(DR)
                Next
                ' Customer groups are bound to their own grid.
                GridControlArgroupcode.DataSource = DT.Tables("Argroupcode")
                ' This is the third customer step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Armember
                myQuery = "Select * From Armember where Arcode = 'XXXXBANKXXXX' "
                ' Membership rows are keyed by customer code, so the filter uses that column.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Armember table in DT.
                myAdapter.Fill(DT, "Armember")

                ' All membership rows.
                myQuery = "Select * From Armember "
                ' Sorted by customer code.
                myQuery += "order by Arcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full membership result goes into DS.
                myAdapter.Fill(DS, "Armember")

                'ArmemberDS
                myMax = 0
                ' The index restarts at 0 for memberships.
                For i = myMax To DS.Tables("Armember").Rows.Count - 1

                    DR = DT.Tables("Armember").NewRow
                    ' The customer code, membership dates, score fields, promotion and two
                    ' condition fields are copied.
                    DR("Arcode") = DS.Tables("Armember").Rows(i).Item("Arcode")
                    DR("Memberbeginday") = DS.Tables("Armember").Rows(i).Item("Memberbeginday")
                    DR("Memberendday") = DS.Tables("Armember").Rows(i).Item("Memberendday")
                    DR("Keepscore") = DS.Tables("Armember").Rows(i).Item("Keepscore")
                    DR("Memberscore") = DS.Tables("Armember").Rows(i).Item("Memberscore")
                    DR("Scorecondition") = DS.Tables("Armember").Rows(i).Item("Scorecondition")
                    DR("Promotioncode") = DS.Tables("Armember").Rows(i).Item("Promotioncode")
                    DR("Promotiondes") = DS.Tables("Armember").Rows(i).Item("Promotiondes")
                    DR("Membercondition1") = DS.Tables("Armember").Rows(i).Item("Membercondition1")
                    DR("Membercondition2") = DS.Tables("Armember").Rows(i).Item("Membercondition2")
                    ' Each membership row is added to DT.
                    DT.Tables("Armember").Rows.Add(DR)
                Next
                ' Memberships are shown in their own grid.
                GridControlArmember.DataSource = DT.Tables("Armember")
                ' This is the fourth customer step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Arphone
                myQuery = "Select * From Arphone Where Arcode = 'XXXXBLANKXXXX' "
                ' Phone rows are keyed by customer code.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Arphone table in DT.
                myAdapter.Fill(DT, "Arphone")

                ' All phone numbers.
                myQuery = "Select * From Arphone "
                ' Sorted by customer code.
                myQuery += "order by Arcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full phone list goes into DS.
                myAdapter.Fill(DS, "Arphone")

                'ArphoneDS
                myMax = 0
                ' The index restarts at 0 for phones.
                For i = myMax To DS.Tables("Arphone").Rows.Count - 1

                    DR = DT.Tables("Arphone").NewRow
                    ' The customer code, phone type, number and extension are copied.
                    DR("Arcode") = DS.Tables("Arphone").Rows(i).Item("Arcode")
                    DR("Arphonetype") = DS.Tables("Arphone").Rows(i).Item("Arphonetype")
                    DR("Arphoneno") = DS.Tables("Arphone").Rows(i).Item("Arphoneno")
                    DR("Arphoneext") = DS.Tables("Arphone").Rows(i).Item("Arphoneext")

                    ' Each phone row is added to DT.
                    DT.Tables("Arphone").Rows.Add(DR)
                Next
                ' Phones are shown in their own grid.
                GridControlArphone.DataSource = DT.Tables("Arphone")
                ' This is the fifth and last customer step; stock plus customers leave the bar at
                ' 9.
                ProgressBar.Value = ProgressBar.Value + 1


            End If
            'END Progess



            'Start Progess
            If ChbAp.Checked = True Then
                'Create Table
                'Apcode
                myQuery = "Select * From Apcode Where Apcode = 'XXXXBANKXXXX'"
                ' The supplier group starts here, mirroring the customer tables with Ap names, but
                ' with four tables instead of five.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Apcode table in DT with the supplier master's columns.
                myAdapter.Fill(DT, "Apcode")

                ' The full supplier list.
                myQuery = "Select * From Apcode "
                ' Sorted by supplier code.
                myQuery += "order by Apcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full supplier result goes into DS.
                myAdapter.Fill(DS, "Apcode")

                'ApcodeDS
                myMax = 0
                ' Every supplier row is copied, in code order.
                For i = myMax To DS.Tables("Apcode").Rows.Count - 1

                    DR = DT.Tables("Apcode").NewRow
                    ' Twenty-one fields are copied. Unlike the customer copy, no price-type or
                    ' member field is listed, so such columns, if the table has them, stay DBNull.
                    DR("Apcode") = DS.Tables("Apcode").Rows(i).Item("Apcode")
                    DR("Aptitle") = DS.Tables("Apcode").Rows(i).Item("Aptitle")
                    DR("Apname") = DS.Tables("Apcode").Rows(i).Item("Apname")
                    DR("Apcallname") = DS.Tables("Apcode").Rows(i).Item("Apcallname")
                    DR("Apgroupcode") = DS.Tables("Apcode").Rows(i).Item("Apgroupcode")
                    DR("Apaddr1") = DS.Tables("Apcode").Rows(i).Item("Apaddr1")
                    DR("Apaddr2") = DS.Tables("Apcode").Rows(i).Item("Apaddr2")
                    DR("Apdocaddr1") = DS.Tables("Apcode").Rows(i).Item("Apdocaddr1")
                    DR("Apdocaddr2") = DS.Tables("Apcode").Rows(i).Item("Apdocaddr2")
                    DR("Apemail") = DS.Tables("Apcode").Rows(i).Item("Apemail")
                    DR("Apwebsite") = DS.Tables("Apcode").Rows(i).Item("Apwebsite")
                    DR("Apbirthday") = DS.Tables("Apcode").Rows(i).Item("Apbirthday")
                    DR("Apsex") = DS.Tables("Apcode").Rows(i).Item("Apsex")
                    DR("Aplevel") = DS.Tables("Apcode").Rows(i).Item("Aplevel")

                    DR("Apcreditmoney") = DS.Tables("Apcode").Rows(i).Item("Apcreditmoney")
                    DR("Apcreditday") = DS.Tables("Apcode").Rows(i).Item("Apcreditday")
                    DR("Apcomments") = DS.Tables("Apcode").Rows(i).Item("Apcomments")
                    DR("Appicture") = DS.Tables("Apcode").Rows(i).Item("Appicture")
                    DR("Latitude") = DS.Tables("Apcode").Rows(i).Item("Latitude")
                    DR("Longitude") = DS.Tables("Apcode").Rows(i).Item("Longitude")
                    DR("Aptaxid") = DS.Tables("Apcode").Rows(i).Item("Aptaxid")
                    DR("Apbranchcode") = DS.Tables("Apcode").Rows(i).Item("Apbranchcode")
                    DR("Acccode") = DS.Tables("Apcode").Rows(i).Item("Acccode")
                    ' Each supplier becomes an Added row.
                    DT.Tables("Apcode").Rows.Add(DR)
                Next
                ' The supplier grid shows DT's copy.
                GridControlApcode.DataSource = DT.Tables("Apcode")
                ' This is the first of four supplier steps; with all groups ticked, the bar is at
                ' 10.
                ProgressBar.Value = ProgressBar.Value + 1

                'Apcontact
                myQuery = "Select * From Apcontact Where Apcode = 'XXXXBANKXXXX' "
                ' Supplier contacts are filtered on the supplier code.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Apcontact table in DT.
                myAdapter.Fill(DT, "Apcontact")

                ' All supplier contacts.
                myQuery = "Select * From Apcontact "
                ' Sorted by supplier code.
                myQuery += "order by Apcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full contact list goes into DS.
                myAdapter.Fill(DS, "Apcontact")

                'ApcontactDS
                myMax = 0
                ' The index restarts at 0 for supplier contacts.
                For i = myMax To DS.Tables("Apcontact").Rows.Count - 1

                    DR = DT.Tables("Apcontact").NewRow
                    ' The supplier code and six contact fields are copied.
                    DR("Apcode") = DS.Tables("Apcontact").Rows(i).Item("Apcode")
                    DR("Apcontacttitle") = DS.Tables("Apcontact").Rows(i).Item("Apcontacttitle")
                    DR("Apcontactname") = DS.Tables("Apcontact").Rows(i).Item("Apcontactname")
                    DR("Apcontactposition") = DS.Tables("Apcontact").Rows(i).Item("Apcontactposition")
                    DR("Apcontactbirthday") = DS.Tables("Apcontact").Rows(i).Item("Apcontactbirthday")
                    DR("Apcontacttel") = DS.Tables("Apcontact").Rows(i).Item("Apcontacttel")
                    DR("Apcontactmail") = DS.Tables("Apcontact").Rows(i).Item("Apcontactmail")
                    ' Each contact is added to DT.
                    DT.Tables("Apcontact").Rows.Add(DR)
                Next
                ' Supplier contacts get their own grid.
                GridControlApcontact.DataSource = DT.Tables("Apcontact")
                ' This is the second supplier step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Apgroupcode
                myQuery = "Select * From Apgroupcode Where Apgroupcode = 'XXXXBANKXXX'"
                ' Supplier groups are filtered on a literal group code.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Apgroupcode table in DT.
                myAdapter.Fill(DT, "Apgroupcode")

                ' All supplier groups.
                myQuery = "Select * From Apgroupcode "
                ' Sorted by group code.
                myQuery += "order by Apgroupcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full group list goes into DS.
                myAdapter.Fill(DS, "Apgroupcode")

                'ApgroupcodeDS
                myMax = 0
                ' The index restarts at 0 for supplier groups.
                For i = myMax To DS.Tables("Apgroupcode").Rows.Count - 1

                    DR = DT.Tables("Apgroupcode").NewRow
                    ' Only the group code and description are copied.
                    DR("Apgroupcode") = DS.Tables("Apgroupcode").Rows(i).Item("Apgroupcode")
                    DR("Apgroupdes") = DS.Tables("Apgroupcode").Rows(i).Item("Apgroupdes")
                    ' Each group is added to DT.
                    DT.Tables("Apgroupcode").Rows.Add(DR)
                Next
                ' Supplier groups are bound to their own grid.
                GridControlApgroupcode.DataSource = DT.Tables("Apgroupcode")
                ' This is the third supplier step.
                ProgressBar.Value = ProgressBar.Value + 1

                'Apphone
                myQuery = "Select * From Apphone Where Apcode = 'XXXXBANKXXXX' "
                ' Supplier phones are filtered on the supplier code.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' This creates the Apphone table in DT.
                myAdapter.Fill(DT, "Apphone")

                ' All supplier phones.
                myQuery = "Select * From Apphone "
                ' Sorted by supplier code.
                myQuery += "order by Apcode "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myQuery, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(myQuery, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myQuery, myConn)
                End Select
                ' The full phone list goes into DS.
                myAdapter.Fill(DS, "Apphone")

                'ApphoneDS
                myMax = 0
                ' The index restarts at 0 for supplier phones.
                For i = myMax To DS.Tables("Apphone").Rows.Count - 1

                    DR = DT.Tables("Apphone").NewRow
                    ' The supplier code, phone type, number and extension are copied.
                    DR("Apcode") = DS.Tables("Apphone").Rows(i).Item("Apcode")
                    DR("Apphonetype") = DS.Tables("Apphone").Rows(i).Item("Apphonetype")
                    DR("Apphoneno") = DS.Tables("Apphone").Rows(i).Item("Apphoneno")
                    DR("Apphoneext") = DS.Tables("Apphone").Rows(i).Item("Apphoneext")
                    ' Each phone row is added to DT.
                    DT.Tables("Apphone").Rows.Add(DR)
                Next
                ' Supplier phones are shown in their own grid.
                GridControlApphone.DataSource = DT.Tables("Apphone")
                ' This is the fourth supplier step; with all groups ticked, the bar reaches 13.
                ProgressBar.Value = ProgressBar.Value + 1

            End If
            ' The bar is forced to full. When every ticked group ran, Value already equals
            ' Maximum, and with nothing ticked both are 0.
            ProgressBar.Value = ProgressBar.Maximum
            ' Closed on success. The Finally closes again, and a connection that is already closed
            ' accepts Close without error.
            myConn.Close()

        Catch ex As Exception
            ' The arrow is restored before the modal message, so the user does not see a wait
            ' cursor while reading the warning.
            Cursor.Current = Cursors.Arrow
            ' The warning joins the form's error prefix with the exception text. Loads after the
            ' failing table are skipped, and earlier grids keep their bound copies.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This runs on both the success and the failure path, so the connection opened above
            ' is closed either way.
            myConn.Close()
        End Try
        ' Restores the cursor after a successful load as well; after a failure, it repeats the
        ' reset done in the Catch.
        Cursor.Current = Cursors.Arrow
    End Sub

End Class
