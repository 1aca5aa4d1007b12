Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Imports Stimulsoft.Base
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.CrossTab
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Design

Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and opens one sale-detail report. mChkprintdata "P" opens a preview. Any other value
    ''' opens the report designer. Each of the fourteen radio-button blocks below is its own If
    ''' rather than an ElseIf chain. So the checked button decides which query, which .mrt layout
    ''' and which data-shaping steps run. All blocks share the form-level myConn, myAdapter, myCmd
    ''' and mySqldr fields and the single myReport instance created here.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)

        ' The permission gate depends on the mode: previewing needs mCanprint, and designing needs
        ' mCandesign. A flag value of "N" ends the call before any connection work is done, so
        ' nothing needs cleaning up on that path.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' The connection class follows myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL.
        ' The same number later picks the adapter and command classes and the parameter marker
        ' style in AddSqlValue, so all of them must stay in step.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' myDs is rebuilt inside each report block, so no rows carry over from one report run to
        ' the next.
        Dim myDs As DataSet
        ' One report object serves whichever block runs. Its layout is loaded from the .mrt file
        ' named in that block.
        Dim myReport As New Stimulsoft.Report.StiReport
        '*** Path Report ***
        Dim mChkReportPath As String
        '*** Query String ***
        Dim myStrSql As String = ""
        ' These are the values behind the parameter markers in the current query. Each block that
        ' filters on typed-in codes clears this list before building its query, so that
        ' BindSqlValues binds only that query's values.
        Dim myParamValues As New System.Collections.Generic.List(Of String)
        Dim myDr As DataRow

        ' Any exception from the connection, the queries, the report load or the compile ends up
        ' in the Catch below as a message box. The Finally then always restores the cursor and
        ' closes the connection.
        Try

            ' The wait cursor stays up during the queries and report compilation. Each early exit
            ' and the Finally put the default cursor back.
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' ADO.NET connections refuse a ConnectionString change while open, so a connection
                ' left open by an earlier call is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                ' The connection is opened once here and every adapter Fill and reader in this
                ' method runs on it. Fill leaves an already-open connection open.
                .Open()
            End With

            '----------------------------------------------------------------------------------------------
            If RadioButton1.Checked = True Then
                ' Report 1: every sale line in the date range with Salestatus 'X' for the current
                ' branch. This query has no Order by, so the report layout decides the row order.
                myStrSql = "Select * From View_sale "
                ' Both ends of Between are inclusive, so sales on the begin day and on the end day
                ' are both included. SeekDate turns each picker value into the date literal this
                ' query expects.
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                ' The same three-way switch appears before every Fill in this method. It pairs an
                ' adapter with a command of the same provider, built on the shared open
                ' connection.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                ' Fill adds the result as a table named View_sale. Every later step and RegData
                ' look the table up by that name.
                myAdapter.Fill(myDs, "View_sale")

                ' The no-data check only applies when printing. In design mode an empty dataset is
                ' still handed to the designer so the layout can be edited.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' The connection is closed before the early Exit Sub. The Finally closes
                        ' it again, which ADO.NET connections allow on an already-closed
                        ' connection.
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbyday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                ' The layout path is myReportPath plus the file name chosen in this block. A
                ' missing or unreadable file throws and is reported by the Catch.
                myReport.Load(mChkReportPath)

                ' Compile runs before the variables are assigned. The indexer assignments that
                ' follow then set variables on the compiled report that Show or Design will use.
                myReport.Compile()
                ' The condition line shown on the report is built from the labels' own captions
                ' and the chosen dates. Taking .Date drops the time part, so only the day is
                ' shown.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date

                ' The company name, phone and printing user's name come from form-level values and
                ' are passed the same way in every block.
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                ' RegData hands the dataset to the report engine. The report's data sources find
                ' the View_sale table by its name.
                myReport.RegData(myDs)
                ' The same flag that chose the permission check now chooses between the viewer and
                ' the designer.
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If
            '----------------------------------------------------------------------------------------------
            If RadioButton2.Checked = True Then

                ' Report 2 filters the same view by customer code (Arcode), using the two
                ' multi-code text boxes as a range.
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                ' The list is cleared here so that markers from an earlier block cannot leave
                ' extra values to bind.
                myParamValues.Clear()
                ' There are four cases. With both boxes filled, the query uses a range. With only
                ' one box filled, it matches that single code exactly. With both empty, no
                ' customer filter is added. For example, begin "A001" and end "A050" on SQL Server
                ' add "Arcode Between @p0 And @p1" and the list becomes ["A001","A050"].
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    ' AddSqlValue is called left to right, so the begin value is added first and
                    ' gets marker index 0. The OleDb "?" markers are positional, so this order is
                    ' what ties each value to its place in the query.
                    myStrSql &= " And Arcode Between " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " And " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    ' When only the end box is filled, its value alone is used as an exact match
                    ' rather than as an open-ended range.
                    myStrSql &= " And Arcode =" & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    myStrSql &= " And Arcode=" & AddSqlValue(myParamValues, TxtMultibegin.Text) & " "
                End If
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                ' Rows are sorted by date here, unlike report 1.
                myStrSql = myStrSql & " Order by Days "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                ' The parameters are attached to the SelectCommand that was just created, before
                ' Fill runs. Because a new command is built each time, no parameters are left over
                ' from an earlier run.
                BindSqlValues(myAdapter.SelectCommand, myParamValues)
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbyarcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line also shows the raw text of both code boxes. An empty box
                ' shows as a label followed by nothing.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " _
                                             & LbMultiend.Text & ": " & TxtMultiend.Text & ""

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------------------
            If RadioButton3.Checked = True Then

                ' Report 3, by salesperson. The extra column Personname is taken from Arname only
                ' so that the table has a Personname column. The loop below overwrites every row's
                ' value.
                myStrSql = "Select View_sale.*,View_sale.Arname As Personname From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                myParamValues.Clear()
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    ' The same three-case range logic as report 2, applied to Personcode.
                    myStrSql &= " And Personcode Between " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " And " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    myStrSql &= " And Personcode =" & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    myStrSql &= " And Personcode=" & AddSqlValue(myParamValues, TxtMultibegin.Text) & " "
                End If
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Days "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                BindSqlValues(myAdapter.SelectCommand, myParamValues)
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' For each fetched row, one query is run against the Personcode table to fill in
                ' the person's name. With N rows this makes N round trips, all on the shared
                ' connection.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    ' The code is taken from the row itself and concatenated into the lookup
                    ' query.
                    myStrSql = "Select * From Personcode Where Personcode='" & myDs.Tables("View_sale").Rows(i).Item("Personcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        ' myCmd is a shared command object. Its connection and text are reset
                        ' before each execute, so it can be reused across every lookup loop.
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Only the first matching row is used. If several Personcode rows share a
                        ' code, the rest are ignored.
                        myDs.Tables("View_sale").Rows(i).Item("Personname") = mySqldr.Item("Personname")
                    Else
                        ' When no row matches, the name becomes an empty string. This replaces the
                        ' Arname value copied in by the alias, so no customer name shows up as a
                        ' person name.
                        myDs.Tables("View_sale").Rows(i).Item("Personname") = ""
                    End If
                    ' The reader is closed before the next loop pass. Otherwise the next
                    ' ExecuteReader on the same connection would fail while a reader is still
                    ' open.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbypersoncode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' Report 3 uses the person label captions, but still shows the shared multi-code
                ' text boxes as the range.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbPersonbegin.Text & ": " & TxtMultibegin.Text & "  " _
                                             & LbPersonend.Text & ": " & TxtMultiend.Text & ""

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '--------------------------------------------------------------------------------------------

            If RadioButton4.Checked = True Then

                ' Report 4, by user. Like report 3, a Username column is created from Arname and
                ' then filled by a per-row lookup.
                myStrSql = "Select View_sale.*,View_sale.Arname As Username From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                myParamValues.Clear()
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    ' The same three-case range logic as report 2, applied to Usercode.
                    myStrSql &= " And Usercode Between " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " And " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    myStrSql &= " And Usercode=" & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    myStrSql &= " And Usercode=" & AddSqlValue(myParamValues, TxtMultibegin.Text) & " "
                End If
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                BindSqlValues(myAdapter.SelectCommand, myParamValues)
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' For each row, a lookup in the Usercode table fills Username, or an empty string
                ' when the code is not found.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    ' The row's Usercode is concatenated into the lookup query.
                    myStrSql = "Select * From Usercode Where Usercode='" & myDs.Tables("View_sale").Rows(i).Item("Usercode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        ' The command reuse and reader rules are the same as in the report 3
                        ' lookup loop.
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Only the first matching Usercode row supplies the name.
                        myDs.Tables("View_sale").Rows(i).Item("Username") = mySqldr.Item("Username")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Username") = ""
                    End If
                    ' The reader is closed before the next row's ExecuteReader on the shared
                    ' connection.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbyusercode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " _
                                             & LbUserend.Text & ": " & TxtMultiend.Text & ""

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------

            If RadioButton5.Checked = True Then

                ' Report 5, by location. This first query only selects the columns the report
                ' needs, plus aliased copies of Stdes named Locationdes and SN. These give the
                ' View_sale table slots that the later steps fill in.
                myStrSql = "Select Days ,Docno, Times, Stcode, Stdes, Usecount, Locationcode, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                myStrSql &= " View_sale.Stdes As Locationdes, View_sale.Stdes As SN From View_sale "
                ' The fixed document number filter means this Fill mainly sets up the table's
                ' columns, whose types follow the aliased source columns. Any rows that do match
                ' stay in the table ahead of the rows added below.
                myStrSql &= " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                ' The View_sale table created here is the target for both of the row-copy loops
                ' that follow.
                myAdapter.Fill(myDs, "View_sale")

                '*** มีสินค้าประเภท SN 
                Dim myDsSubSN As DataSet
                ' The first part reads serial-numbered sale lines from View_saledetailSN, one row
                ' per serial number.
                myStrSql = "Select * From View_saledetailSN "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Location index 0 means no location filter. Any other index adds a filter on the
                ' serial's own location (SNLocation) through GetLocationcode.
                If ComboLocationmain.SelectedIndex = 0 Then
                Else
                    myStrSql &= " And SNLocation ='" & GetLocationcode() & "' "
                End If

                ' Only lines of serial type 'Y' are taken here. The non-serial part below takes
                ' type 'N', so the two parts do not overlap on that column.
                myStrSql &= " And SNtype ='Y' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                ' The serial rows are added sorted by product code and then serial number. The
                ' non-serial rows are appended after all of them.
                myStrSql = myStrSql & " Order by Stcode,SN "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                ' The SN rows land in a table named View_saledetailSN inside the working dataset
                ' myDsSubSN. They are then copied column by column into myDs.
                myAdapter.Fill(myDsSubSN, "View_saledetailSN")

                Dim myDocno As String = ""
                Dim myStcode As String = ""
                ' Each serial row becomes one report row. The columns are mapped by name into the
                ' View_sale table built above.
                For i1 As Integer = 0 To myDsSubSN.Tables("View_saledetailSN").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Times")
                    myDr("Stcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Usecount")
                    ' The report's Locationcode is taken from the serial's SNLocation, so the
                    ' location shown and looked up later is where that serial was.
                    myDr("Locationcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("SNLocation")
                    ' Each serial row counts as a quantity of 1, whatever Quan the sale line
                    ' carries.
                    myDr("Quan") = 1
                    myDr("Price") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Reduceitemmoney")
                    ' Amount is split evenly per unit only when Quan is not 0. When Quan is 0,
                    ' Amount is left unset in the new row. For example, Amount 900 on a line with
                    ' Quan 3 gives 300 on each serial row.
                    If Not myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan") = 0 Then
                        myDr("Amount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Amount") / myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan")
                    End If
                    ' The serial number goes into the SN column that was created by aliasing
                    ' Stdes.
                    myDr("SN") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("SN")

                    ' Rows added here join the table before the empty check, so a run with serial
                    ' rows alone still passes that check.
                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next

                '*** สินค้าประเภท non SN
                myStrSql = "Select * From View_sale "
                ' The second part reads non-serial lines from View_sale with the same date range.
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If ComboLocationmain.SelectedIndex = 0 Then
                Else
                    ' Here the location filter applies to the sale line's own Locationcode, not to
                    ' a serial location.
                    myStrSql &= " And Locationcode ='" & GetLocationcode() & "' "
                End If

                ' SNtype 'N' selects the lines without serial numbers.
                myStrSql &= " And SNtype ='N' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Stcode,Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                ' The same working variable gets a fresh dataset, so the serial rows read above
                ' are not mixed into this read.
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_sale")


                ' Non-serial rows are copied with their own Quan and Amount unchanged, and SN is
                ' set to an empty string.
                For i1 As Integer = 0 To myDsSubSN.Tables("View_sale").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Times")
                    myDr("Stcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Usecount")
                    myDr("Locationcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Locationcode")
                    ' Quan keeps the line's real quantity here, unlike the fixed 1 used for serial
                    ' rows.
                    myDr("Quan") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Quan")
                    myDr("Price") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Reduceitemmoney")
                    myDr("Amount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Amount")
                    ' An empty SN marks these rows as non-serial in the combined table.
                    myDr("SN") = ""

                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next

                ' The empty check runs only after both parts have been added, so the report is
                ' skipped only when neither part found rows.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Every combined row, serial or not, gets its location description from the
                ' Locationcode table.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    ' The row's Locationcode is concatenated into the lookup. For serial rows this
                    ' is the SNLocation copied in above.
                    myStrSql = "Select * From Locationcode Where Locationcode='" & myDs.Tables("View_sale").Rows(i).Item("Locationcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        ' The shared command is reused, with its text and connection reset for
                        ' each row.
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The first matching row's Locationdes fills the aliased column. A missing
                        ' code leaves an empty string instead.
                        myDs.Tables("View_sale").Rows(i).Item("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Locationdes") = ""
                    End If
                    ' The reader is closed before the next row's lookup on the same connection.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbylocationcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line shows the location combo's text, including the first entry
                ' when no location filter was applied.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbLocationmain.Text & ": " & ComboLocationmain.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------

            If RadioButton6.Checked = True Then

                ' Report 6, by product group. The table is set up with Stgroupcode and with
                ' Stgroupdes and SN columns aliased from Stdes.
                myStrSql = "Select Days ,Docno, Times, Stcode, Stdes, Usecount, Stgroupcode, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                myStrSql &= " View_sale.Stdes As Stgroupdes, View_sale.Stdes As SN From View_sale "
                ' As in report 5, this Fill mainly sets up the table's columns.
                myStrSql &= " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                '*** สินค้าประเภท SN
                Dim myDsSubSN As DataSet
                myStrSql = "Select * From View_saledetailSN "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Group index 0 means all groups. Any other index adds a filter on Stgroupcode
                ' through GetStgroupcode.
                If ComboStgroupcode.SelectedIndex = 0 Then
                Else
                    myStrSql &= " And Stgroupcode ='" & GetStgroupcode() & "' "
                End If

                ' Serial lines of type 'Y' come first. The 'N' lines are appended after them.
                myStrSql &= " And SNtype ='Y' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Stcode,SN "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_saledetailSN")

                Dim myDocno As String = ""
                Dim myStcode As String = ""
                For i1 As Integer = 0 To myDsSubSN.Tables("View_saledetailSN").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Times")
                    myDr("Stcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Usecount")
                    ' The group code is copied so that the group lookup below can fill Stgroupdes.
                    myDr("Stgroupcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stgroupcode")
                    ' Each serial row counts as a quantity of 1.
                    myDr("Quan") = 1
                    myDr("Price") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Reduceitemmoney")
                    ' This is the same per-unit split as in report 5. For example, Amount 500 with
                    ' Quan 2 gives 250 per serial row. A Quan of 0 leaves Amount unset.
                    If Not myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan") = 0 Then
                        myDr("Amount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Amount") / myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan")
                    End If
                    myDr("SN") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("SN")

                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next

                '*** สินค้าประเภท non SN
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If ComboStgroupcode.SelectedIndex = 0 Then
                Else
                    ' The non-serial part uses the same group filter, so both parts follow one
                    ' selection.
                    myStrSql &= " And Stgroupcode ='" & GetStgroupcode() & "' "
                End If

                ' SNtype 'N' selects the non-serial lines for the second part.
                myStrSql &= " And SNtype ='N' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Stcode,Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_sale")


                ' Non-serial lines are copied with their real Quan and Amount and an empty SN.
                For i1 As Integer = 0 To myDsSubSN.Tables("View_sale").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Times")
                    myDr("Stcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Usecount")
                    myDr("Stgroupcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stgroupcode")
                    myDr("Quan") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Quan")
                    myDr("Price") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Reduceitemmoney")
                    myDr("Amount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Amount")
                    myDr("SN") = ""

                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next


                ' The empty check covers the combined serial and non-serial rows.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' Each row's Stgroupcode is looked up in the Stgroupcode table to fill Stgroupdes.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    myStrSql = "Select * From Stgroupcode Where Stgroupcode='" & myDs.Tables("View_sale").Rows(i).Item("Stgroupcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The first match's description is stored, or an empty string when the
                        ' code is not found.
                        myDs.Tables("View_sale").Rows(i).Item("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Stgroupdes") = ""
                    End If
                    ' The reader is closed before the next lookup on the shared connection.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbystgroupcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line shows the group combo's text.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbStgroupcode.Text & ": " & ComboStgroupcode.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------

            If RadioButton7.Checked = True Then

                ' Report 7, by serial number. It uses the same table shape as report 5 but loads
                ' only the serial-numbered lines.
                myStrSql = "Select Days ,Docno, Times, Stcode, Stdes, Usecount, Locationcode, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                myStrSql &= " View_sale.Stdes As Locationdes, View_sale.Stdes As SN From View_sale "
                myStrSql &= " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                '*** สินค้าประเภท SN
                Dim myDsSubSN As DataSet
                myStrSql = "Select * From View_saledetailSN "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Location index 0 means all locations. Otherwise the filter is on SNLocation, as
                ' in report 5's serial part.
                If ComboLocationmain.SelectedIndex = 0 Then
                Else
                    myStrSql &= " And SNLocation ='" & GetLocationcode() & "' "
                End If

                ' Only serial type 'Y' lines are read, and no non-serial part follows.
                myStrSql &= " And SNtype ='Y' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Stcode,SN "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_saledetailSN")

                Dim myDocno As String = ""
                Dim myStcode As String = ""
                For i1 As Integer = 0 To myDsSubSN.Tables("View_saledetailSN").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Times")
                    myDr("Stcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Usecount")
                    ' The serial's SNLocation becomes the row's Locationcode for the location
                    ' lookup below.
                    myDr("Locationcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("SNLocation")
                    ' Each serial row counts as a quantity of 1.
                    myDr("Quan") = 1
                    myDr("Price") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Reduceitemmoney")
                    ' Amount is split per unit when Quan is not 0, so Amount 1200 with Quan 4
                    ' gives 300. A Quan of 0 leaves Amount unset.
                    If Not myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan") = 0 Then
                        myDr("Amount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Amount") / myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan")
                    End If
                    myDr("SN") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("SN")

                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next

                ' With only the serial part loaded, the empty check fails whenever no serial rows
                ' match.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Location descriptions are filled in with the same lookup loop as in report 5.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    myStrSql = "Select * From Locationcode Where Locationcode='" & myDs.Tables("View_sale").Rows(i).Item("Locationcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The first match's Locationdes is stored, or an empty string when the
                        ' code is not found.
                        myDs.Tables("View_sale").Rows(i).Item("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Locationdes") = ""
                    End If
                    ' The reader is closed before the next row's lookup.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbySN.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbLocationmain.Text & ": " & ComboLocationmain.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '-----------------------------------------------------------
            If RadioButton8.Checked = True Then

                ' Report 8, by sale type.
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Only the first character of the combo's text is compared with Saletype. For
                ' example, text "2 something" filters on '2'. An empty text makes Mid return "",
                ' so the filter becomes an empty code.
                myStrSql &= " And Saletype='" & Mid(ComboSaletype.Text, 1, 1) & "' "
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                ' Rows are sorted by date.
                myStrSql = myStrSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbysaletype.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line shows the whole combo text, not only the first character used
                ' in the filter.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbSaletype.Text & ": " & ComboSaletype.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '-------------------------------------------------------------------------------------
            If RadioButton9.Checked = True Then

                ' Report 9, by tax type, with the same first-character rule as report 8.
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Taxtype is compared with the first character of the tax type combo's text.
                myStrSql &= " And Taxtype='" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbytaxtype.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbTaxtype.Text & ": " & ComboTaxtype.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            '-----------------------------------------------------------
            If RadioButton10.Checked = True Then
                ' Report 10 lists lines with Salestatus 'C' instead of 'X', for the same branch
                ' and date range.
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The status filter here replaces the 'X' filter used by the other blocks. No tax
                ' type filter is applied.
                myStrSql &= " And Salestatus ='C' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbycanceldoc.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '-------------------------------------------------------
            If RadioButton11.Checked = True Then
                ' Report 11 combines the 'C' status of report 10 with the tax type filter of
                ' report 9.
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' As in report 9, only the first character of the tax type text is used.
                myStrSql &= " And Taxtype='" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                myStrSql &= " And Salestatus ='C' And BranchNo='" & myBranchNo & "' "

                myStrSql = myStrSql & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbycanceltaxtype.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line shows the tax type text next to the date range.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbTaxtype.Text & ": " & ComboTaxtype.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------
            If RadioButton12.Checked = True Then

                ' Report 12, by product code, reads only the listed columns straight from
                ' View_sale.
                myStrSql = "Select Days ,Docno, Stcode, Stdes,Arcode,Arname, Usecount, Stgroupcode, Quan, Price, Sumprice, Reduceitemmoney, Amount "
                myStrSql &= " From View_sale "
                ' Unlike the other blocks, the date range here is passed to SeekDate from the
                ' pickers' Text rather than their DateTime values.
                myStrSql &= " Where Days between " & SeekDate(TxtBeginday.Text) & " And " & SeekDate(TxtEndday.Text) & " "
                '------------------------------------------------------
                myParamValues.Clear()
                ' The same three-case range logic is applied to Stcode. For example, begin "" and
                ' end "P10" give "Stcode = @p0" with the list ["P10"].
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    myStrSql &= " And Stcode between " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " And " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    myStrSql &= " And Stcode = " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    myStrSql &= " And Stcode = " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                End If

                ' The group filter is skipped only when the combo text is exactly "ALL". Report 6
                ' decides the same thing by SelectedIndex instead.
                If Not ComboStgroupcode.Text = "ALL" Then
                    myStrSql &= " And Stgroupcode = '" & GetStgroupcode() & "' "
                End If

                ' This query has no Order by, so rows come back in the order the database returns
                ' them.
                myStrSql &= " And Salestatus = 'X' And BranchNo='" & myBranchNo & "' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                ' Markers were added only for the filled code boxes, so zero, one or two
                ' parameters are bound.
                BindSqlValues(myAdapter.SelectCommand, myParamValues)
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbystcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line lists the date range, both product code boxes and the group
                ' combo's text.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                            & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                            & LbStcodebegin.Text & ": " & TxtMultibegin.Text & " " _
                                            & LbStcodeend.Text & ": " & TxtMultiend.Text & " " _
                                            & LbStgroupcode.Text & ": " & ComboStgroupcode.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------
            If RadioButton13.Checked = True Then

                ' Report 13, by brand. The table is set up with customer columns and an SN column
                ' aliased from Stdes. It also gets Brandcode, aliased from Stgroupcode, and
                ' Branddes, aliased from Stdes. Brandcode's column type therefore follows
                ' Stgroupcode.
                myStrSql = "Select Days ,Docno, Times,Arcode,Artitle,Arname, Stcode, Stdes, Usecount, Stgroupcode, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                myStrSql &= " View_sale.Stdes As SN,View_sale.Stgroupcode As Brandcode,View_sale.Stdes As Branddes From View_sale "
                ' As in the other split reports, this Fill mainly sets up the table's columns.
                myStrSql &= " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                '*** สินค้าประเภท SN
                Dim myDsSubSN As DataSet
                ' The serial lines are left-joined to Stcodemain to pick up each product's
                ' Brandcode. A line with no Stcodemain row is still returned, with an empty brand.
                myStrSql = "Select View_saledetailSN.*,Stcodemain.Brandcode "
                myStrSql &= "From (View_saledetailSN Left join Stcodemain ON View_saledetailSN.Stcode = Stcodemain.Stcode)"
                ' The date filter names the view's column explicitly because the query now reads
                ' from more than one table.
                myStrSql &= " Where View_saledetailSN.Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                '-----------------------------------------------------------------------------------------
                myParamValues.Clear()
                ' Here the two boxes are independent filters, not a range. The begin box is
                ' matched against the customer code, and the end box against the brand code.
                If Not TxtMultibegin.Text = "" Then
                    ' If the begin box is empty, AddSqlValue is not called, and the brand value
                    ' (if any) becomes marker 0.
                    myStrSql &= " And Arcode = " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " "
                End If

                ' For example, begin "" and end "B7" add only "Brandcode = @p0" with the list
                ' ["B7"].
                If Not TxtMultiend.Text = "" Then
                    myStrSql &= " And Brandcode = " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                End If
                '-----------------------------------------------------------------------------------------

                myStrSql &= " And View_saledetailSN.SNtype ='Y' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And View_saledetailSN.Salestatus ='X' And View_saledetailSN.BranchNo='" & myBranchNo & "' "
                ' The serial rows are ordered by product code and then serial number, as in the
                ' other serial parts.
                myStrSql = myStrSql & " Order by View_saledetailSN.Stcode,View_saledetailSN.SN "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                ' The parameters are bound to this command before the serial rows are filled.
                BindSqlValues(myAdapter.SelectCommand, myParamValues)
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_saledetailSN")

                Dim myDocno As String = ""
                Dim myStcode As String = ""
                For i1 As Integer = 0 To myDsSubSN.Tables("View_saledetailSN").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Times")
                    ' The customer code, title and name are copied so that the brand report can
                    ' show who bought each item.
                    myDr("Arcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Arcode")
                    myDr("Artitle") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Artitle")
                    myDr("Arname") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Arname")
                    myDr("Stcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Usecount")
                    myDr("Stgroupcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Stgroupcode")
                    ' Each serial row counts as a quantity of 1.
                    myDr("Quan") = 1
                    myDr("Price") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Reduceitemmoney")
                    ' This is the same per-unit Amount split as in the other serial parts. A Quan
                    ' of 0 leaves Amount unset.
                    If Not myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan") = 0 Then
                        myDr("Amount") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Amount") / myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Quan")
                    End If
                    myDr("SN") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("SN")
                    ' The brand from the join is kept on each row for the Branddes lookup. It may
                    ' be DBNull when the join found no product row.
                    myDr("Brandcode") = myDsSubSN.Tables("View_saledetailSN").Rows(i1).Item("Brandcode")

                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next

                '*** สินค้าประเภท non SN
                myStrSql = "Select View_sale.*,Stcodemain.Brandcode "
                ' The non-serial part uses the same left join so that these lines also carry their
                ' brand.
                myStrSql &= "From (View_sale Left join Stcodemain ON View_sale.Stcode = Stcodemain.Stcode)  "
                myStrSql &= " Where View_sale.Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                '-----------------------------------------------------------------------------------------
                myParamValues.Clear()
                ' The list was cleared just above, so this query's markers start again at index 0.
                If Not TxtMultibegin.Text = "" Then
                    myStrSql &= " And Arcode = " & AddSqlValue(myParamValues, TxtMultibegin.Text) & " "
                End If

                If Not TxtMultiend.Text = "" Then
                    ' The brand filter uses the same end box as the serial part, so both parts
                    ' follow one selection.
                    myStrSql &= " And Brandcode = " & AddSqlValue(myParamValues, TxtMultiend.Text) & " "
                End If
                '-----------------------------------------------------------------------------------------

                myStrSql &= " And View_sale.SNtype ='N' "

                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And View_sale.Salestatus ='X' And View_sale.BranchNo='" & myBranchNo & "' "

                ' Non-serial rows are sorted by product code and then date, and appended after the
                ' serial rows.
                myStrSql = myStrSql & " Order by View_sale.Stcode,View_sale.Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                ' The parameters are bound to the new command built for the non-serial query.
                BindSqlValues(myAdapter.SelectCommand, myParamValues)
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_sale")


                ' Non-serial lines are copied with their real Quan and Amount, an empty SN and
                ' their joined Brandcode.
                For i1 As Integer = 0 To myDsSubSN.Tables("View_sale").Rows.Count - 1
                    '*** for add ***
                    myDr = myDs.Tables("View_sale").NewRow
                    myDr("Days") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Days")
                    myDr("Docno") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Docno")
                    myDr("Times") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Times")
                    myDr("Arcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Arcode")
                    myDr("Artitle") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Artitle")
                    myDr("Arname") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Arname")
                    myDr("Stcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stcode")
                    myDr("Stdes") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stdes")
                    myDr("Usecount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Usecount")
                    myDr("Stgroupcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stgroupcode")
                    myDr("Quan") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Quan")
                    myDr("Price") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Price")
                    myDr("Sumprice") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Sumprice")
                    myDr("Reduceitemmoney") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Reduceitemmoney")
                    myDr("Amount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Amount")
                    myDr("SN") = ""
                    myDr("Brandcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Brandcode")

                    myDs.Tables("View_sale").Rows.Add(myDr)
                Next


                ' The empty check covers the combined serial and non-serial rows.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Each row's Brandcode is looked up in the Brandcode table to fill Branddes.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    myStrSql = "Select * From Brandcode Where Brandcode='" & myDs.Tables("View_sale").Rows(i).Item("Brandcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The first match's description is stored, or an empty string when the
                        ' brand is not found.
                        myDs.Tables("View_sale").Rows(i).Item("Branddes") = mySqldr.Item("Branddes")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Branddes") = ""
                    End If
                    ' The reader is closed before the next lookup on the shared connection.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbybrandcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line pairs the begin box with the multi-code label and the end box
                ' with the brand label, matching how the filters above use them.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " _
                                             & LbBrandcode.Text & ": " & TxtMultiend.Text & ""

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '-----------------------------------------------------------------
            If RadioButton14.Checked = True Then

                ' Report 14, by lot number. The table is set up with lot columns aliased from
                ' existing View_sale columns, and each lot column takes the type of its source
                ' column. Lotquan follows Quan, Lotprice and Lotsumprice follow Price, the cost
                ' columns follow Cost, and Lotlocation follows Locationcode.
                myStrSql = "Select Days ,Docno, Times, Stcode, Stdes, Usecount, Locationcode, Quan, Price, Sumprice, Reduceitemmoney, Amount, "
                myStrSql &= " Stdes As Locationdes, Stdes As Lotno, Locationcode As Lotlocation , Stdes As Lotlocationdes, Quan As Lotquan, Price As Lotprice, Price As Lotsumprice, "
                myStrSql &= " Cost As Lotcost ,Cost As Lotsumcost, Cost As Lotreducemoney , Cost As Lotamount From View_sale "
                ' As in the other split reports, this Fill mainly sets up the table's columns.
                myStrSql &= " Where Docno ='XXXXBLANKXXXX' "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDs = New DataSet
                myAdapter.Fill(myDs, "View_sale")

                '*** สินค้าประเภท
                Dim myDsSubSN As DataSet
                ' The sale lines are read first. Their lot breakdown is read one line at a time in
                ' the loop below.
                myStrSql = "Select * From View_sale "
                myStrSql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                ' Only lines whose SNtype and SNshow are both 'F' are taken for the lot report.
                myStrSql &= " And SNtype ='F' "
                myStrSql &= " And SNshow ='F' "
                '*** เฉพาะที่ส่งออก และ สำหรับจำลองเพื่อออกใบรับสินค้า
                myStrSql &= " And Salestatus ='X' And BranchNo='" & myBranchNo & "' "

                ' Sale lines are processed in date and then product order, so lot rows are added
                ' in that order.
                myStrSql = myStrSql & " Order by Days, Stcode  "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
                End Select
                myDsSubSN = New DataSet
                myDsSubSN.Clear()
                myAdapter.Fill(myDsSubSN, "View_sale")

                Dim myDocno As String = ""
                Dim myStcode As String = ""
                ' For each sale line, its lot rows are read from Salelotno. Each lot row becomes
                ' one report row.
                For i1 As Integer = 0 To myDsSubSN.Tables("View_sale").Rows.Count - 1
                    '*** อ่าน Lot นั้นๆภายในบิล
                    myStrSql = "Select * From Salelotno "
                    ' The lots are matched to the sale line by both document number and product
                    ' code.
                    myStrSql = myStrSql & " Where Docno='" & myDsSubSN.Tables("View_sale").Rows(i1).Item("Docno") & "' "
                    myStrSql = myStrSql & " And Stcode='" & myDsSubSN.Tables("View_sale").Rows(i1).Item("Stcode") & "' "
                    '*** ตรวจสอบรายการขาย
                    If Not ComboLocationmain.SelectedIndex = 0 Then
                        ' When a location is chosen, only lots at that Lotlocation are read, so
                        ' lots elsewhere on the same line are left out.
                        myStrSql &= " And Lotlocation ='" & GetLocationcode() & "' "
                    End If

                    ' Lots within a line are added in lot number order.
                    myStrSql = myStrSql & " Order By Stcode,Lotno "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        ' The reader stays open through the While loop. New rows are added to myDs
                        ' only in memory, so the connection is not used again until the reader is
                        ' closed.
                        mySqldr = .ExecuteReader
                    End With

                    ' A sale line with no matching lot rows adds nothing to the table, so it does
                    ' not appear in this report. A line with three lots adds three rows.
                    While mySqldr.Read
                        '*** for add ***
                        myDr = myDs.Tables("View_sale").NewRow
                        myDr("Days") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Days")
                        myDr("Docno") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Docno")
                        myDr("Times") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Times")
                        myDr("Stcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stcode")
                        myDr("Stdes") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Stdes")
                        myDr("Usecount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Usecount")
                        myDr("Locationcode") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Locationcode")
                        ' Each lot row gets Quan 1, while the lot's own quantity goes into
                        ' Lotquan.
                        myDr("Quan") = 1
                        myDr("Price") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Price")
                        myDr("Sumprice") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Sumprice")
                        myDr("Reduceitemmoney") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Reduceitemmoney")
                        ' The line's Amount is split per unit of the sale line, not per lot. For
                        ' example, Amount 600 with Quan 3 puts 200 on every lot row of that line.
                        ' A Quan of 0 leaves Amount unset.
                        If Not myDsSubSN.Tables("View_sale").Rows(i1).Item("Quan") = 0 Then
                            myDr("Amount") = myDsSubSN.Tables("View_sale").Rows(i1).Item("Amount") / myDsSubSN.Tables("View_sale").Rows(i1).Item("Quan")
                        End If
                        ' The lot fields come from the current Salelotno row, and each fills the
                        ' column aliased for it above.
                        myDr("Lotno") = mySqldr.Item("Lotno")
                        myDr("Lotlocation") = mySqldr.Item("Lotlocation")
                        myDr("Lotquan") = mySqldr.Item("Lotquan")
                        myDr("Lotprice") = mySqldr.Item("Lotprice")
                        myDr("Lotsumprice") = mySqldr.Item("Lotsumprice")
                        myDr("Lotcost") = mySqldr.Item("Lotcost")
                        myDr("Lotsumcost") = mySqldr.Item("Lotsumcost")
                        myDr("Lotreducemoney") = mySqldr.Item("Lotreducemoney")
                        myDr("Lotamount") = mySqldr.Item("Lotamount")


                        myDs.Tables("View_sale").Rows.Add(myDr)
                    End While

                    ' The lot reader is closed before the next sale line's query on the same
                    ' connection.
                    mySqldr.Close()
                Next

                ' The empty check counts lot rows, so sale lines without lots do not prevent the
                ' no-data message.
                If mChkprintdata = "P" Then
                    If myDs.Tables("View_sale").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Each lot row needs two lookups: one for the sale line's location and one for the
                ' lot's location.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    ' The sale line's Locationcode is looked up first, to fill Locationdes.
                    myStrSql = "Select * From Locationcode Where Locationcode='" & myDs.Tables("View_sale").Rows(i).Item("Locationcode") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The first match's Locationdes is stored, or an empty string when the
                        ' code is not found.
                        myDs.Tables("View_sale").Rows(i).Item("Locationdes") = mySqldr.Item("Locationdes")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Locationdes") = ""
                    End If
                    ' This reader must be closed before the second lookup reuses the command and
                    ' connection.
                    mySqldr.Close()

                    ' The lot's own location is then looked up in the same Locationcode table.
                    myStrSql = "Select * From Locationcode Where Locationcode='" & myDs.Tables("View_sale").Rows(i).Item("Lotlocation") & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStrSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    '*** ถ้าไม่มีให้ Return ***
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' The lot location's description comes from that table's Locationdes
                        ' column and is stored in Lotlocationdes.
                        myDs.Tables("View_sale").Rows(i).Item("Lotlocationdes") = mySqldr.Item("Locationdes")
                    Else
                        myDs.Tables("View_sale").Rows(i).Item("Lotlocationdes") = ""
                    End If
                    ' The reader is closed before the next row's pair of lookups.
                    mySqldr.Close()
                Next

                '*** Load Report ***
                mChkReportPath = myReportPath & "\Rep_saledetailbylotnumber.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(mChkReportPath)

                myReport.Compile()
                ' The condition line shows the location combo's text, which also drove the lot
                ' location filter.
                myReport("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " _
                                             & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " _
                                             & LbLocationmain.Text & ": " & ComboLocationmain.Text

                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If

            End If

            '------------------------------------------------------------------------------------

            myConn.Close()

        Catch ex As Exception
            ' Any failure is shown as the form's error prefix followed by the exception message.
            ' No report is opened after that.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The cursor is reset here as well, because an exception skips the resets in the
            ' no-data branches.
            Cursor.Current = Cursors.Default
            ' The connection is closed on every path, including after the normal close just above
            ' and after early exits.
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Records a value for the current query and returns the marker text to put in the SQL. Each
    ''' call adds exactly one value, so the list length always equals the number of markers returned
    ''' so far.
    ''' </summary>
    Private Function AddSqlValue(ByVal values As System.Collections.Generic.List(Of String), ByVal value As String) As String
        values.Add(value)
        ' OleDb uses unnamed "?" markers, which are matched by position. So the value's place in
        ' the list, not its name, decides where it binds.
        If myDatabasetype = 0 Then Return "?"
        ' Other providers get a name built from the value's index. For example, on an empty list
        ' the first call returns "@p0", and a second call returns "@p1".
        Return "@p" & (values.Count - 1).ToString()
    End Function

    ''' <summary>
    ''' Creates one parameter on the command for each recorded value, in list order. The names and
    ''' order match the markers AddSqlValue handed out for the same list.
    ''' </summary>
    Private Sub BindSqlValues(ByVal cmd As IDbCommand, ByVal values As System.Collections.Generic.List(Of String))
        For i As Integer = 0 To values.Count - 1
            ' CreateParameter comes from the command itself, so the parameter class matches
            ' whichever provider built the command.
            Dim p As IDbDataParameter = cmd.CreateParameter()
            ' The name "@p" plus the index matches the named markers. For OleDb the name is set as
            ' well, but binding still follows the order in which parameters are added.
            p.ParameterName = "@p" & i.ToString()
            ' Values are bound as the strings typed into the text boxes. The provider converts
            ' them when comparing with the code columns.
            p.Value = values(i)
            ' Parameters are added in index order, which keeps the positional "?" markers lined up
            ' with their values.
            cmd.Parameters.Add(p)
        Next
    End Sub


End Class
