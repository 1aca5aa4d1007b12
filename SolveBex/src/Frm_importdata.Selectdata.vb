Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the preview grids from the workbook at filePath &amp; fileN, one sheet per table, for
    ''' each group whose check box is ticked: suppliers (Ap), customers (Ar) and stock (St). Nothing
    ''' is written to the database here. The DataSet is new on every call, so a second call rebinds
    ''' the grids of the ticked groups to fresh tables.
    ''' </summary>
    Private Sub Selectdata(ByVal filePath As String, ByVal fileName As String)
        ' myDatabasetype selects the provider: 0 OleDb, 1 SQL Server client, 2 MySQL. Any other
        ' value leaves myConn as it was. Every adapter block below follows the same three cases.
        Select Case myDatabasetype
            ' Each Case builds a fresh connection object of the matching client type. Its
            ' connection string is only set inside the Try, so a bad string or server is reported
            ' by the catch below.
            Case Is = 0
                myConn = New OleDb.OleDbConnection

            Case Is = 1
                myConn = New SqlClient.SqlConnection

            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        ' Holds every table built in this call. The grids keep pointing at these tables after the
        ' method returns, which is how the preview stays on screen.
        Dim myData As DataSet
        ' One row counter serves every sheet loop; each For sets it back to 3 on entry, so no
        ' value leaks from one sheet into the next.
        Dim i As Integer
        ' Reused for every new row in every table, and rebound by NewRow before each use, so no
        ' row is shared between two tables.
        Dim myRow As DataRow
        ' Rebuilt before each table's Fill, so only the select for the last table that ran is left
        ' in it when the method ends.
        Dim mSelect As String = ""
        ' Starts as Nothing so the catch can tell whether any Excel instance has been started yet.
        ' Each sheet then points it at its own instance.
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            ' Opening the connection inside the Try means a failure here reaches the catch before
            ' Excel starts, while xlApp is still Nothing and no grid has been rebound.
            With myConn
                ' ConnectionString can only be set while the connection is closed, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                ' myStrConn is the same shared string the permission check opens, so the layouts
                ' come from the database the rest of the form works with.
                .ConnectionString = myStrConn
                ' The connection stays open for every Fill below. An adapter given an open
                ' connection uses it and leaves it open, rather than opening and closing it for
                ' each table.
                .Open()
            End With

            ' A fresh set lets names such as "Apcode" be added again on a second load without
            ' colliding with the tables of the earlier preview.
            myData = New DataSet

            ' The wait cursor is put back both after the last group and in the catch.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' The bar counts rows across all sheets together and is never reset between sheets.
            ' With 120 supplier rows and 300 contact rows it stands at 420 of 50000 before the
            ' final step fills it.
            ProgressBar.Maximum = 50000
            ' Reset once here, not per sheet, so the count runs across every ticked group in this
            ' call and starts again from 0 on the next load.
            ProgressBar.Value = 0

            'รหัสกลุ่มธุรกิจ
            If ChbAp.Checked = True Then
                ' The Where clause uses a code no real record is meant to carry, so Fill mainly
                ' supplies the Apcode columns. The table takes the database layout and, unless a
                ' stored row has that code, holds only what the sheet supplies.
                mSelect = "Select * From Apcode Where Apcode='XXXXBLANKXXXX'"
                ' myAdapter is a shared field replaced for each table. Only SelectCommand is set,
                ' because Fill is the only operation this method makes with it.
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Fill names the DataTable "Apcode"; the loop and the grid look it up by that same
                ' name.
                myAdapter.Fill(myData, "Apcode")
                'Fill data ลงใน DataGridView
                Dim ex1 = New Microsoft.Office.Interop.Excel.Application
                ' Stored before the workbook opens, so if Open or the sheet lookup throws, the
                ' catch still quits this instance.
                xlApp = ex1
                ' Each sheet opens its own Excel instance and its own copy of the workbook, and
                ' closes both after its loop.
                Dim objBook As Microsoft.Office.Interop.Excel.Workbook = ex1.Workbooks.Open(filePath & fileN)
                ' The sheet name must match exactly. A missing sheet throws, and the catch ends
                ' the whole import, leaving grids already bound to earlier sheets as they are.
                Dim objSheets As Microsoft.Office.Interop.Excel.Worksheet = objBook.Worksheets("Apcode")
                ' Rows 1 and 2 are header rows. Rows.Count is the full height of the sheet, so the
                ' blank-key test is what stops the loop.
                For i = 3 To objSheets.Rows.Count
                    ' Trim turns an empty cell (Nothing) into "", so the first row with an empty
                    ' or space-only key ends the sheet. Rows below such a gap are never read.
                    If Trim(objSheets.Cells(i, 1).value) = "" Then
                        ' Leaving the loop here still runs the close, quit and grid-binding steps
                        ' after it, so a sheet with no data rows binds an empty table.
                        Exit For
                    Else
                        ' NewRow gives a detached row with the columns the select supplied; it
                        ' joins the table only at Rows.Add, after every field is set.
                        myRow = myData.Tables("Apcode").NewRow
                        ' Cells are copied straight into the typed columns. A value that cannot
                        ' convert to the column type throws, and the catch stops the whole import.
                        myRow("Apcode") = objSheets.Cells(i, 1).value
                        ' Sheet columns 2 to 12 map in order to title, name, call name, group
                        ' code, two addresses, two document addresses, email, website and
                        ' birthday. Moving a column in the sheet shifts values into the wrong
                        ' fields.
                        myRow("Aptitle") = objSheets.Cells(i, 2).value
                        myRow("Apname") = objSheets.Cells(i, 3).value
                        myRow("Apcallname") = objSheets.Cells(i, 4).value
                        ' The group code is copied as typed; nothing here checks it against the
                        ' Apgroupcode sheet loaded later in this block.
                        myRow("Apgroupcode") = objSheets.Cells(i, 5).value
                        myRow("Apaddr1") = objSheets.Cells(i, 6).value
                        myRow("Apaddr2") = objSheets.Cells(i, 7).value
                        myRow("Apdocaddr1") = objSheets.Cells(i, 8).value
                        myRow("Apdocaddr2") = objSheets.Cells(i, 9).value
                        myRow("Apemail") = objSheets.Cells(i, 10).value
                        myRow("Apwebsite") = objSheets.Cells(i, 11).value
                        ' The birthday is taken as read with no default, unlike the sex, level and
                        ' credit cells that follow it.
                        myRow("Apbirthday") = objSheets.Cells(i, 12).value
                        ' An empty Excel cell comes back as Nothing rather than DBNull, and
                        ' Trim(Nothing) gives "". So in practice the length test is what applies
                        ' the default. A blank sex cell becomes "N".
                        If IsDBNull(objSheets.Cells(i, 13).value) = False Then
                            ' Trim works on the cell's text form, so a numeric cell such as 7
                            ' becomes "7", counts as filled and is stored as the number.
                            If Trim(objSheets.Cells(i, 13).value).Length = 0 Then
                                myRow("Apsex") = "N"
                            Else
                                ' The untrimmed cell value is what is stored, so a value such as "
                                ' M " keeps its spaces; Trim is used only for the blank test.
                                myRow("Apsex") = objSheets.Cells(i, 13).value
                            End If
                        Else
                            ' A cell that reports DBNull gets the same default as a blank one, so
                            ' both kinds of empty end up as "N".
                            myRow("Apsex") = "N"
                        End If
                        ' A blank level defaults to "A".
                        If IsDBNull(objSheets.Cells(i, 14).value) = False Then
                            If Trim(objSheets.Cells(i, 14).value).Length = 0 Then
                                ' For example, a supplier on row 5 with an empty column 14 is
                                ' stored with Aplevel "A".
                                myRow("Aplevel") = "A"
                            Else
                                myRow("Aplevel") = objSheets.Cells(i, 14).value
                            End If
                        Else
                            myRow("Aplevel") = "A"
                        End If
                        ' Blank credit amount and credit days default to 0.
                        If IsDBNull(objSheets.Cells(i, 15).value) = False Then
                            If Trim(objSheets.Cells(i, 15).value).Length = 0 Then
                                ' The Integer 0 is converted to the column's type on assignment.
                                myRow("Apcreditmoney") = 0
                            Else
                                myRow("Apcreditmoney") = objSheets.Cells(i, 15).value
                            End If
                        Else
                            myRow("Apcreditmoney") = 0
                        End If
                        If IsDBNull(objSheets.Cells(i, 16).value) = False Then
                            If Trim(objSheets.Cells(i, 16).value).Length = 0 Then
                                ' An empty credit-day cell gives 0 days, while a typed 30 is
                                ' stored as 30.
                                myRow("Apcreditday") = 0
                            Else
                                myRow("Apcreditday") = objSheets.Cells(i, 16).value
                            End If
                        Else
                            myRow("Apcreditday") = 0
                        End If
                        ' Column 18 of the sheet is not read; latitude and longitude come from
                        ' columns 19 and 20.
                        myRow("Apcomments") = objSheets.Cells(i, 17).value
                        ' Latitude and longitude are copied as read, with no default and no range
                        ' check.
                        myRow("Latitude") = objSheets.Cells(i, 19).value
                        myRow("Longitude") = objSheets.Cells(i, 20).value
                        ' Tax id and branch code, from columns 21 and 22, are the last values read
                        ' from the supplier sheet.
                        myRow("Aptaxid") = objSheets.Cells(i, 21).value
                        myRow("Apbranchcode") = objSheets.Cells(i, 22).value
                        ' A default Fill adds columns but no primary key, so two sheet rows with
                        ' the same code are both accepted into this preview table.
                        myData.Tables("Apcode").Rows.Add(myRow)
                        ' Setting Value above Maximum throws, so the count is held at 50000 once
                        ' reached and stays there for the rest of the run.
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ' One step per added row. After two sheets of 100 rows each, the bar
                            ' stands at 200 whichever groups they came from.
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                ' Close and Quit run only after the last row, so the next sheet starts a fresh
                ' instance.
                objBook.Close()
                ' The workbook was only read, so closing it needs no save; Quit then asks this
                ' instance to close before the next sheet starts its own.
                ex1.Quit()
                ' The grid is bound after the loop, so it shows the finished table at once.
                GridControlApcode.DataSource = myData.Tables("Apcode")

                'ผู้ติดต่อกลุ่มธุรกิจ
                mSelect = "Select * From Apcontact Where Apcode='XXXXBLANKXXXX'"
                ' The contact table follows the same pattern as the main supplier table: its
                ' layout comes from the database and its rows from the sheet with the same name.
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Fill adds the table as "Apcontact" to the same set, alongside "Apcode"; the grid
                ' below binds to it by that name.
                myAdapter.Fill(myData, "Apcontact")
                'Fill data ลงใน DataGridView
                Dim ex21 = New Microsoft.Office.Interop.Excel.Application
                ' The previous instance has already quit, so xlApp now refers only to the instance
                ' this sheet uses.
                xlApp = ex21
                ' The same workbook is opened again in the new instance, so each sheet reads its
                ' own copy rather than sharing one open book.
                Dim objBook21 As Microsoft.Office.Interop.Excel.Workbook = ex21.Workbooks.Open(filePath & fileN)
                ' A workbook with no "Apcontact" sheet throws here, after the Apcode grid has
                ' already been bound to its new table.
                Dim objSheets21 As Microsoft.Office.Interop.Excel.Worksheet = objBook21.Worksheets("Apcontact")
                ' Same stop rule as the main sheet: data from row 3, ending at the first blank
                ' key.
                For i = 3 To objSheets21.Rows.Count
                    If Trim(objSheets21.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Apcontact").NewRow
                        ' Contacts link to suppliers only through this code; nothing checks that
                        ' the code appears in the Apcode sheet.
                        myRow("Apcode") = objSheets21.Cells(i, 1).value
                        ' Columns 2 to 7 give title, name, position, birthday, phone and mail.
                        ' None has a default, so an empty cell is passed on as read.
                        myRow("Apcontacttitle") = objSheets21.Cells(i, 2).value
                        myRow("Apcontactname") = objSheets21.Cells(i, 3).value
                        myRow("Apcontactposition") = objSheets21.Cells(i, 4).value
                        myRow("Apcontactbirthday") = objSheets21.Cells(i, 5).value
                        myRow("Apcontacttel") = objSheets21.Cells(i, 6).value
                        myRow("Apcontactmail") = objSheets21.Cells(i, 7).value
                        ' Rows are added as they are read, so a supplier can have any number of
                        ' contact rows, including none.
                        myData.Tables("Apcontact").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                ' This sheet's book and instance are closed before the next table starts its own,
                ' so at most one Excel instance from this method is open at a time.
                objBook21.Close()
                ex21.Quit()
                ' As with the main supplier grid, the contact grid is bound only after its loop
                ' finishes.
                GridControlApcontact.DataSource = myData.Tables("Apcontact")

                'กลุ่มย่อยธุรกิจ
                mSelect = "Select * From Apgroupcode Where Apgroupcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' The group table takes the Apgroupcode layout, and only two sheet columns fill
                ' it.
                myAdapter.Fill(myData, "Apgroupcode")
                'Fill data ลงใน DataGridView
                Dim ex31 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex31
                Dim objBook31 As Microsoft.Office.Interop.Excel.Workbook = ex31.Workbooks.Open(filePath & fileN)
                ' Group codes come from their own sheet, separate from the group codes the
                ' supplier rows carry.
                Dim objSheets31 As Microsoft.Office.Interop.Excel.Worksheet = objBook31.Worksheets("Apgroupcode")
                For i = 3 To objSheets31.Rows.Count
                    If Trim(objSheets31.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Apgroupcode").NewRow
                        ' Column 1 is the group code and column 2 its description; any later sheet
                        ' columns are ignored.
                        myRow("Apgroupcode") = objSheets31.Cells(i, 1).value
                        myRow("Apgroupdes") = objSheets31.Cells(i, 2).value
                        myData.Tables("Apgroupcode").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook31.Close()
                ex31.Quit()
                ' Bound after the loop, so the group grid shows every group row at once.
                GridControlApgroupcode.DataSource = myData.Tables("Apgroupcode")

                'ข้อมูลเบอร์โทรกลุ่มธุรกิจ
                mSelect = "Select * From Apphone Where Apcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Phone rows are keyed by supplier code like the contacts, so one supplier can
                ' have several numbers.
                myAdapter.Fill(myData, "Apphone")
                'Fill data ลงใน DataGridView
                Dim ex41 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex41
                Dim objBook41 As Microsoft.Office.Interop.Excel.Workbook = ex41.Workbooks.Open(filePath & fileN)
                ' The sheet must be named exactly "Apphone", or the lookup throws and the catch
                ' ends the import.
                Dim objSheets41 As Microsoft.Office.Interop.Excel.Worksheet = objBook41.Worksheets("Apphone")
                For i = 3 To objSheets41.Rows.Count
                    If Trim(objSheets41.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Apphone").NewRow
                        myRow("Apcode") = objSheets41.Cells(i, 1).value
                        ' Phone type, number and extension come from columns 2 to 4 with no
                        ' defaults; an empty cell is passed on as read.
                        myRow("Apphonetype") = objSheets41.Cells(i, 2).value
                        myRow("Apphoneno") = objSheets41.Cells(i, 3).value
                        myRow("Apphoneext") = objSheets41.Cells(i, 4).value
                        myData.Tables("Apphone").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook41.Close()
                ex41.Quit()
                ' This is the last supplier grid. The customer block runs next only if its box is
                ' ticked.
                GridControlApphone.DataSource = myData.Tables("Apphone")

            End If

            'ส่วน AR ลูกค้า
            If ChbAr.Checked = True Then
                'รหัสกลุ่มธุรกิจ Arcode
                mSelect = "Select * From Arcode Where Arcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' The customer master follows the supplier pattern but reads a wider sheet.
                myAdapter.Fill(myData, "Arcode")
                'Fill data ลงใน DataGridView
                Dim ex11 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex11
                Dim objBook11 As Microsoft.Office.Interop.Excel.Workbook = ex11.Workbooks.Open(filePath & fileN)
                ' This objSheets is declared inside the Ar block, so it does not clash with the
                ' one in the Ap block.
                Dim objSheets As Microsoft.Office.Interop.Excel.Worksheet = objBook11.Worksheets("Arcode")
                ' Customer rows also start at row 3 and stop at the first blank code.
                For i = 3 To objSheets.Rows.Count
                    If Trim(objSheets.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Arcode").NewRow
                        ' Columns 1 to 12 line up with the supplier sheet, with customer field
                        ' names in place of supplier ones.
                        myRow("Arcode") = objSheets.Cells(i, 1).value
                        myRow("Artitle") = objSheets.Cells(i, 2).value
                        myRow("Arname") = objSheets.Cells(i, 3).value
                        myRow("Arcallname") = objSheets.Cells(i, 4).value
                        myRow("Argroupcode") = objSheets.Cells(i, 5).value
                        myRow("Araddr1") = objSheets.Cells(i, 6).value
                        myRow("Araddr2") = objSheets.Cells(i, 7).value
                        myRow("Ardocaddr1") = objSheets.Cells(i, 8).value
                        myRow("Ardocaddr2") = objSheets.Cells(i, 9).value
                        myRow("Aremail") = objSheets.Cells(i, 10).value
                        myRow("Arwebsite") = objSheets.Cells(i, 11).value
                        myRow("Arbirthday") = objSheets.Cells(i, 12).value
                        If IsDBNull(objSheets.Cells(i, 16).value) = False Then
                            If Trim(objSheets.Cells(i, 13).value).Length = 0 Then
                                myRow("Arsex") = "N"
                            Else
                                ' As for suppliers, the untrimmed cell value is stored when the
                                ' cell is not blank.
                                myRow("Arsex") = objSheets.Cells(i, 13).value
                            End If
                        Else
                            myRow("Arsex") = "N"
                        End If
                        ' A blank level defaults to "A", as for suppliers.
                        If IsDBNull(objSheets.Cells(i, 14).value) = False Then
                            If Trim(objSheets.Cells(i, 14).value).Length = 0 Then
                                myRow("Arlevel") = "A"
                            Else
                                myRow("Arlevel") = objSheets.Cells(i, 14).value
                            End If
                        Else
                            myRow("Arlevel") = "A"
                        End If
                        ' A blank price type defaults to "A".
                        If IsDBNull(objSheets.Cells(i, 15).value) = False Then
                            If Trim(objSheets.Cells(i, 15).value).Length = 0 Then
                                myRow("Arpricetype") = "A"
                            Else
                                myRow("Arpricetype") = objSheets.Cells(i, 15).value
                            End If
                        Else
                            myRow("Arpricetype") = "A"
                        End If
                        ' Blank credit amount and credit days default to 0.
                        If IsDBNull(objSheets.Cells(i, 16).value) = False Then
                            If Trim(objSheets.Cells(i, 16).value).Length = 0 Then
                                myRow("Arcreditmoney") = 0
                            Else
                                ' Price type in column 15 has no supplier equivalent, so the
                                ' credit amount moves from supplier column 15 to customer column
                                ' 16, and credit days from 16 to 17.
                                myRow("Arcreditmoney") = objSheets.Cells(i, 16).value
                            End If
                        Else
                            myRow("Arcreditmoney") = 0
                        End If
                        If IsDBNull(objSheets.Cells(i, 17).value) = False Then
                            If Trim(objSheets.Cells(i, 17).value).Length = 0 Then
                                myRow("Arcreditday") = 0
                            Else
                                myRow("Arcreditday") = objSheets.Cells(i, 17).value
                            End If
                        Else
                            myRow("Arcreditday") = 0
                        End If
                        ' A blank member flag defaults to "N".
                        If IsDBNull(objSheets.Cells(i, 18).value) = False Then
                            If Trim(objSheets.Cells(i, 18).value).Length = 0 Then
                                myRow("Armember") = "N"
                            Else
                                ' With the member flag in column 18 also added, comments shift
                                ' from supplier column 17 to customer column 19, and tax id from
                                ' 21 to 23.
                                myRow("Armember") = objSheets.Cells(i, 18).value
                            End If
                        Else
                            myRow("Armember") = "N"
                        End If
                        ' Column 20 is not read; latitude and longitude come from columns 21 and
                        ' 22.
                        myRow("Arcomments") = objSheets.Cells(i, 19).value
                        myRow("Latitude") = objSheets.Cells(i, 21).value
                        myRow("Longitude") = objSheets.Cells(i, 22).value
                        myRow("Artaxid") = objSheets.Cells(i, 23).value
                        myRow("Arbranchcode") = objSheets.Cells(i, 24).value
                        ' The finished customer row joins the table only after every default has
                        ' been applied.
                        myData.Tables("Arcode").Rows.Add(myRow)

                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook11.Close()
                ex11.Quit()
                ' The customer grid is bound after its loop, like every other grid.
                GridControlArcode.DataSource = myData.Tables("Arcode")

                'ผู้ติดต่อรหัสลูกค้า
                mSelect = "Select * From Arcontact Where Arcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Customer contacts mirror supplier contacts: the same seven columns, keyed by
                ' customer code.
                myAdapter.Fill(myData, "Arcontact")
                'Fill data ลงใน DataGridView
                Dim ex2 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex2
                Dim objBook2 As Microsoft.Office.Interop.Excel.Workbook = ex2.Workbooks.Open(filePath & fileN)
                ' The sheet must be named exactly "Arcontact".
                Dim objSheets2 As Microsoft.Office.Interop.Excel.Worksheet = objBook2.Worksheets("Arcontact")
                For i = 3 To objSheets2.Rows.Count
                    If Trim(objSheets2.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Arcontact").NewRow
                        ' Contacts link to customers only through this code; nothing checks it
                        ' against the Arcode sheet.
                        myRow("Arcode") = objSheets2.Cells(i, 1).value
                        myRow("Arcontacttitle") = objSheets2.Cells(i, 2).value
                        myRow("Arcontactname") = objSheets2.Cells(i, 3).value
                        myRow("Arcontactposition") = objSheets2.Cells(i, 4).value
                        myRow("Arcontactbirthday") = objSheets2.Cells(i, 5).value
                        myRow("Arcontacttel") = objSheets2.Cells(i, 6).value
                        myRow("Arcontactmail") = objSheets2.Cells(i, 7).value
                        myData.Tables("Arcontact").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook2.Close()
                ex2.Quit()
                GridControlArcontact.DataSource = myData.Tables("Arcontact")

                'กลุ่มย่อยรหัสลูกค้า
                mSelect = "Select * From Argroupcode Where Argroupcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' The customer group table takes the Argroupcode layout and two sheet columns.
                myAdapter.Fill(myData, "Argroupcode")
                'Fill data ลงใน DataGridView
                Dim ex3 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex3
                Dim objBook3 As Microsoft.Office.Interop.Excel.Workbook = ex3.Workbooks.Open(filePath & fileN)
                Dim objSheets3 As Microsoft.Office.Interop.Excel.Worksheet = objBook3.Worksheets("Argroupcode")
                For i = 3 To objSheets3.Rows.Count
                    If Trim(objSheets3.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Argroupcode").NewRow
                        ' Code then description, as in the supplier group sheet.
                        myRow("Argroupcode") = objSheets3.Cells(i, 1).value
                        myRow("Argroupdes") = objSheets3.Cells(i, 2).value
                        myData.Tables("Argroupcode").Rows.Add(myRow)

                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook3.Close()
                ex3.Quit()
                GridControlArgroupcode.DataSource = myData.Tables("Argroupcode")

                'กลุ่มสมาชิก
                mSelect = "Select * From Armember Where Arcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Membership rows are keyed by customer code and read from the "Armember" sheet.
                myAdapter.Fill(myData, "Armember")
                'Fill data ลงใน DataGridView
                Dim ex4 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex4
                Dim objBook4 As Microsoft.Office.Interop.Excel.Workbook = ex4.Workbooks.Open(filePath & fileN)
                Dim objSheets4 As Microsoft.Office.Interop.Excel.Worksheet = objBook4.Worksheets("Armember")
                For i = 3 To objSheets4.Rows.Count
                    If Trim(objSheets4.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Armember").NewRow
                        ' After the code come the dates, the score fields and the promotion texts
                        ' in columns 2 to 10.
                        myRow("Arcode") = objSheets4.Cells(i, 1).value
                        ' Blank begin and end dates both default to DateTime.Now at read time. A
                        ' row missing both gets a membership that begins and ends at about the
                        ' same moment. Each default is a separate call, so the two can differ by a
                        ' fraction of a second.
                        If IsDBNull(objSheets4.Cells(i, 2).value) = False Then
                            If Trim(objSheets4.Cells(i, 2).value).Length = 0 Then
                                myRow("Memberbeginday") = DateTime.Now
                            Else
                                ' A filled date cell is stored as Excel returns it and converted
                                ' to the column type on assignment.
                                myRow("Memberbeginday") = objSheets4.Cells(i, 2).value
                            End If
                        Else
                            myRow("Memberbeginday") = DateTime.Now
                        End If
                        If IsDBNull(objSheets4.Cells(i, 3).value) = False Then
                            If Trim(objSheets4.Cells(i, 3).value).Length = 0 Then
                                myRow("Memberendday") = DateTime.Now
                            Else
                                myRow("Memberendday") = objSheets4.Cells(i, 3).value
                            End If
                        Else
                            myRow("Memberendday") = DateTime.Now
                        End If
                        ' A blank keep-score flag defaults to "N".
                        If IsDBNull(objSheets4.Cells(i, 4).value) = False Then
                            If Trim(objSheets4.Cells(i, 4).value).Length = 0 Then
                                myRow("Keepscore") = "N"
                            Else
                                ' When the cell is not blank, its value is stored untrimmed.
                                myRow("Keepscore") = objSheets4.Cells(i, 4).value
                            End If
                        Else
                            myRow("Keepscore") = "N"
                        End If
                        ' A blank score and a blank score condition default to 0.
                        If IsDBNull(objSheets4.Cells(i, 5).value) = False Then
                            If Trim(objSheets4.Cells(i, 5).value).Length = 0 Then
                                myRow("Memberscore") = 0
                            Else
                                ' For example, 150 in column 5 is stored as a score of 150, while
                                ' an empty cell gives 0.
                                myRow("Memberscore") = objSheets4.Cells(i, 5).value
                            End If
                        Else
                            myRow("Memberscore") = 0
                        End If
                        If IsDBNull(objSheets4.Cells(i, 6).value) = False Then
                            If Trim(objSheets4.Cells(i, 6).value).Length = 0 Then
                                myRow("Scorecondition") = 0
                            Else
                                myRow("Scorecondition") = objSheets4.Cells(i, 6).value
                            End If
                        Else
                            myRow("Scorecondition") = 0
                        End If
                        ' The promotion code, its description and two condition texts in columns 7
                        ' to 10 are copied with no defaults.
                        myRow("Promotioncode") = objSheets4.Cells(i, 7).value
                        myRow("Promotiondes") = objSheets4.Cells(i, 8).value
                        myRow("Membercondition1") = objSheets4.Cells(i, 9).value
                        myRow("Membercondition2") = objSheets4.Cells(i, 10).value
                        myData.Tables("Armember").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook4.Close()
                ex4.Quit()
                ' The membership grid is bound to the finished table.
                GridControlArmember.DataSource = myData.Tables("Armember")

                'ข้อมูลเบอร์โทรลูกค้า
                mSelect = "Select * From Arphone Where Arcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Customer phones take the Arphone layout.
                myAdapter.Fill(myData, "Arphone")
                'Fill data ลงใน DataGridView
                Dim ex5 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex5
                Dim objBook5 As Microsoft.Office.Interop.Excel.Workbook = ex5.Workbooks.Open(filePath & fileN)
                Dim objSheets5 As Microsoft.Office.Interop.Excel.Worksheet = objBook5.Worksheets("Arphone")
                For i = 3 To objSheets5.Rows.Count
                    If Trim(objSheets5.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Arphone").NewRow
                        ' This is the same four-column layout as supplier phones, keyed by
                        ' customer code.
                        myRow("Arcode") = objSheets5.Cells(i, 1).value
                        myRow("Arphonetype") = objSheets5.Cells(i, 2).value
                        myRow("Arphoneno") = objSheets5.Cells(i, 3).value
                        myRow("Arphoneext") = objSheets5.Cells(i, 4).value
                        myData.Tables("Arphone").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook5.Close()
                ex5.Quit()
                ' After this bind every customer grid shows its sheet. The stock block runs next
                ' only if its box is ticked.
                GridControlArphone.DataSource = myData.Tables("Arphone")

            End If

            ' ส่วน ST สินค้า
            If ChbSt.Checked = True Then
                ' Same empty-result select as the other tables: it gives the Stcodemain layout for
                ' the sheet rows.
                mSelect = "Select * From Stcodemain Where Stcode='XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Fill adds the stock master table as "Stcodemain", the name the loop and grid use
                ' below.
                myAdapter.Fill(myData, "Stcodemain")
                'Fill data ลงใน DataGridView
                Dim ex1 = New Microsoft.Office.Interop.Excel.Application
                ' This ex1 is the stock block's own variable, declared inside this If, so it is
                ' separate from the supplier block's ex1.
                xlApp = ex1
                Dim objBook1 As Microsoft.Office.Interop.Excel.Workbook = ex1.Workbooks.Open(filePath & fileN)
                Dim objSheets1 As Microsoft.Office.Interop.Excel.Worksheet = objBook1.Worksheets("Stcodemain")
                For i = 3 To objSheets1.Rows.Count
                    If Trim(objSheets1.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Stcodemain").NewRow
                        ' Columns 1 to 4 give code, barcode, description and group code, with no
                        ' defaults.
                        myRow("Stcode") = objSheets1.Cells(i, 1).value
                        myRow("Stbarcode") = objSheets1.Cells(i, 2).value
                        myRow("Stdes") = objSheets1.Cells(i, 3).value
                        myRow("Stgroupcode") = objSheets1.Cells(i, 4).value
                        ' Blank minimum and maximum quantities default to 0.
                        If IsDBNull(objSheets1.Cells(i, 5).value) = False Then
                            If Trim(objSheets1.Cells(i, 5).value).Length = 0 Then
                                myRow("Minquan") = 0
                            Else
                                ' For example, a typed 10 in column 5 sets Minquan to 10, and an
                                ' empty column 6 gives Maxquan 0.
                                myRow("Minquan") = objSheets1.Cells(i, 5).value
                            End If
                        Else
                            myRow("Minquan") = 0
                        End If
                        If IsDBNull(objSheets1.Cells(i, 6).value) = False Then
                            If Trim(objSheets1.Cells(i, 6).value).Length = 0 Then
                                myRow("Maxquan") = 0
                            Else
                                myRow("Maxquan") = objSheets1.Cells(i, 6).value
                            End If
                        Else
                            myRow("Maxquan") = 0
                        End If
                        ' Cut type and cost type are copied as read, and a blank cell gets no
                        ' default.
                        myRow("Cuttype") = objSheets1.Cells(i, 7).value
                        myRow("Costtype") = objSheets1.Cells(i, 8).value
                        ' A blank standard cost defaults to 0.
                        If IsDBNull(objSheets1.Cells(i, 9).value) = False Then
                            If Trim(objSheets1.Cells(i, 9).value).Length = 0 Then
                                myRow("Stdcost") = 0
                            Else
                                myRow("Stdcost") = objSheets1.Cells(i, 9).value
                            End If
                        Else
                            myRow("Stdcost") = 0
                        End If
                        ' The counting unit and main location are copied as read.
                        myRow("Stcount") = objSheets1.Cells(i, 10).value
                        myRow("Locationmain") = objSheets1.Cells(i, 11).value
                        ' A blank Expdate defaults to the number 0, not a date.
                        If IsDBNull(objSheets1.Cells(i, 12).value) = False Then
                            If Trim(objSheets1.Cells(i, 12).value).Length = 0 Then
                                myRow("Expdate") = 0
                            Else
                                myRow("Expdate") = objSheets1.Cells(i, 12).value
                            End If
                        Else
                            myRow("Expdate") = 0
                        End If
                        ' Columns 13 to 18 give brand, colour, class, model, size and SNtype, each
                        ' copied as read.
                        myRow("Brandcode") = objSheets1.Cells(i, 13).value
                        myRow("Colorcode") = objSheets1.Cells(i, 14).value
                        myRow("Classcode") = objSheets1.Cells(i, 15).value
                        myRow("Stmodel") = objSheets1.Cells(i, 16).value
                        myRow("Stsize") = objSheets1.Cells(i, 17).value
                        myRow("SNtype") = objSheets1.Cells(i, 18).value
                        ' Column 19 is not read; Stminus comes from column 20.
                        myRow("Stminus") = objSheets1.Cells(i, 20).value
                        myRow("Stcomments") = objSheets1.Cells(i, 21).value
                        ' Column 22 is not read; Vatcalc comes from column 23.
                        myRow("Vatcalc") = objSheets1.Cells(i, 23).value
                        ' The row joins the stock table only after every default has been applied.
                        myData.Tables("Stcodemain").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook1.Close()
                ex1.Quit()
                ' The stock master grid is bound after its loop.
                GridControlStcodemain.DataSource = myData.Tables("Stcodemain")

                'ราคาต่อหน่วยนับ
                mSelect = "Select * From Stcodecount Where Stcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' Fill adds the per-unit price table as "Stcodecount".
                myAdapter.Fill(myData, "Stcodecount")
                'Fill data ลงใน DataGridView
                Dim ex2 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex2
                Dim objBook2 As Microsoft.Office.Interop.Excel.Workbook = ex2.Workbooks.Open(filePath & fileN)
                Dim objSheets2 As Microsoft.Office.Interop.Excel.Worksheet = objBook2.Worksheets("Stcodecount")
                For i = 3 To objSheets2.Rows.Count
                    If Trim(objSheets2.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Stcodecount").NewRow
                        ' Columns 1 to 4 fill Stcode, Stitem, Usecount and Stcut as read. One
                        ' stock code can appear on several rows here.
                        myRow("Stcode") = objSheets2.Cells(i, 1).value
                        myRow("Stitem") = objSheets2.Cells(i, 2).value
                        myRow("Usecount") = objSheets2.Cells(i, 3).value
                        myRow("Stcut") = objSheets2.Cells(i, 4).value
                        ' Blank prices A to E default to 0.0, a Double, which converts to the
                        ' column type on assignment.
                        If IsDBNull(objSheets2.Cells(i, 5).value) = False Then
                            If Trim(objSheets2.Cells(i, 5).value).Length = 0 Then
                                myRow("PriceA") = 0.0
                            Else
                                ' A filled price is stored as read; for example, 125.5 in column 5
                                ' goes to PriceA unchanged.
                                myRow("PriceA") = objSheets2.Cells(i, 5).value
                            End If
                        Else
                            myRow("PriceA") = 0.0
                        End If
                        If IsDBNull(objSheets2.Cells(i, 6).value) = False Then
                            If Trim(objSheets2.Cells(i, 6).value).Length = 0 Then
                                myRow("PriceB") = 0.0
                            Else
                                myRow("PriceB") = objSheets2.Cells(i, 6).value
                            End If
                        Else
                            myRow("PriceB") = 0.0
                        End If
                        If IsDBNull(objSheets2.Cells(i, 7).value) = False Then
                            If Trim(objSheets2.Cells(i, 7).value).Length = 0 Then
                                myRow("PriceC") = 0.0
                            Else
                                myRow("PriceC") = objSheets2.Cells(i, 7).value
                            End If
                        Else
                            myRow("PriceC") = 0.0
                        End If
                        If IsDBNull(objSheets2.Cells(i, 8).value) = False Then
                            If Trim(objSheets2.Cells(i, 8).value).Length = 0 Then
                                myRow("PriceD") = 0.0
                            Else
                                myRow("PriceD") = objSheets2.Cells(i, 8).value
                            End If
                        Else
                            myRow("PriceD") = 0.0
                        End If
                        If IsDBNull(objSheets2.Cells(i, 9).value) = False Then
                            If Trim(objSheets2.Cells(i, 9).value).Length = 0 Then
                                myRow("PriceE") = 0.0
                            Else
                                myRow("PriceE") = objSheets2.Cells(i, 9).value
                            End If
                        Else
                            myRow("PriceE") = 0.0
                        End If
                        ' The item barcode is taken as read, with no default.
                        myRow("Barcodeitem") = objSheets2.Cells(i, 10).value
                        myData.Tables("Stcodecount").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook2.Close()
                ex2.Quit()
                ' The price grid is bound after its loop.
                GridControlStcodecount.DataSource = myData.Tables("Stcodecount")

                'กลุ่มย่อยสต๊อก
                mSelect = "Select * From Stgroupcode Where Stgroupcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' The stock group table takes the Stgroupcode layout.
                myAdapter.Fill(myData, "Stgroupcode")
                'Fill data ลงใน DataGridView
                Dim ex3 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex3
                Dim objBook3 As Microsoft.Office.Interop.Excel.Workbook = ex3.Workbooks.Open(filePath & fileN)
                Dim objSheets3 As Microsoft.Office.Interop.Excel.Worksheet = objBook3.Worksheets("Stgroupcode")
                For i = 3 To objSheets3.Rows.Count
                    If Trim(objSheets3.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Stgroupcode").NewRow
                        ' Code then description, with later sheet columns ignored.
                        myRow("Stgroupcode") = objSheets3.Cells(i, 1).value
                        myRow("Stgroupdes") = objSheets3.Cells(i, 2).value
                        myData.Tables("Stgroupcode").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook3.Close()
                ex3.Quit()
                GridControlStgroupcode.DataSource = myData.Tables("Stgroupcode")

                'ที่เก็บสินค้า
                mSelect = "Select * From Locationcode Where Locationcode='XXXXBLANKXXXX'"
                Select Case myDatabasetype
                    Case Is = 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn)

                    Case Is = 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn)

                    Case Is = 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn)

                End Select
                ' The location table takes the Locationcode layout.
                myAdapter.Fill(myData, "Locationcode")
                'Fill data ลงใน DataGridView
                Dim ex4 = New Microsoft.Office.Interop.Excel.Application
                xlApp = ex4
                Dim objBook4 As Microsoft.Office.Interop.Excel.Workbook = ex4.Workbooks.Open(filePath & fileN)
                Dim objSheets4 As Microsoft.Office.Interop.Excel.Worksheet = objBook4.Worksheets("Locationcode")
                For i = 3 To objSheets4.Rows.Count
                    If Trim(objSheets4.Cells(i, 1).value) = "" Then
                        Exit For
                    Else
                        myRow = myData.Tables("Locationcode").NewRow
                        ' Location code then description from the "Locationcode" sheet.
                        myRow("Locationcode") = objSheets4.Cells(i, 1).value
                        myRow("Locationdes") = objSheets4.Cells(i, 2).value
                        myData.Tables("Locationcode").Rows.Add(myRow)
                        If ProgressBar.Value = ProgressBar.Maximum Then
                            ProgressBar.Value = ProgressBar.Value
                        Else
                            ProgressBar.Value = ProgressBar.Value + 1
                        End If
                    End If
                Next
                objBook4.Close()
                ex4.Quit()
                ' This is the last grid of the method. Control then leaves the Try and fills the
                ' bar.
                GridControlLocationcode.DataSource = myData.Tables("Locationcode")
            End If


        Catch ex As Exception
            ' Any failure from the connection, Fill, Excel or a row assignment lands here. The bar
            ' is left where it stopped rather than filled, and the cursor is restored before
            ' leaving.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' This applies only once some sheet has started an instance; a failure on the
            ' connection or the first Fill skips it.
            If xlApp IsNot Nothing Then
                Try
                    ' Turning alerts off lets Quit close without stopping to ask the user about
                    ' the open workbook.
                    xlApp.DisplayAlerts = False
                    ' Only the instance xlApp refers to, the one started most recently, is quit
                    ' here.
                    xlApp.Quit()
                Catch
                End Try
            End If
            ' The cursor is restored before leaving, because the final restore after the Try is
            ' skipped on this path.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Leaving here skips the final fill, so the bar still shows how many rows were read
            ' before the failure.
            Exit Sub
        End Try

        ' Reached only when every ticked group loaded. The bar is filled even if it counted fewer
        ' rows, and also when no group was ticked.
        ProgressBar.Value = ProgressBar.Maximum
        ' The wait cursor set before the first group is cleared only here on success.
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

End Class
