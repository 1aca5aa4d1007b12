Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Stimulsoft.Report
Partial Public Class Frm_reprecvanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the receipt analysis picked by the checked radio button, then previews it ("P") or
    ''' opens it in the designer (any other value). Each branch fills a DataSet table whose column
    ''' names must match the fields its .mrt file reads.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Permission is checked before any connection is made. "N" ends the call with no message.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                ' Only the exact upper-case text "N" stops a preview. Any other value in mCanprint
                ' lets the report run, including an empty one or one never set by a permission
                ' row.
                Exit Sub
            End If
        Else
            ' Every argument other than "P" is treated as a designer request, so the design
            ' permission guards it. A mistyped mode such as "p" opens the designer rather than the
            ' preview.
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' 0 is OleDb, 1 is SqlClient and 2 is MySQL. The adapters below are chosen by the same
        ' value, so a new provider needs a case in every Select Case.
        Select Case myDatabasetype
            ' myConn is form-level state that is replaced with a new, unopened connection on each
            ' call. For any other myDatabasetype value, myConn keeps whatever object an earlier
            ' call left in it.
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' ds holds the table that is registered with the report. ds2 holds raw grouped query
        ' results that the price and ranking branches copy from, and it is never registered.
        Dim ds As DataSet
        Dim ds2 As DataSet
        Dim mrow As DataRow
        ' One StiReport is created per call. The branch that runs loads its own template into it,
        ' so no report state carries over between calls.
        Dim reportst As New StiReport
        Dim strSql As String = ""
        Dim strResult As String
        Dim xyear As Integer
        Dim i As Integer
        Dim myAdddata As DataRow
        Dim mLoop As Integer
        Dim mFirstRow As Boolean
        Dim myReportfullname As String
        Dim myReportfullname2 As String
        Dim myReportfullname3 As String
        Dim myReportfullname4 As String
        Dim myReportfullname5 As String
        Dim myReportfullname6 As String
        Dim mSumPriceTotal As Decimal
        Dim myAdddata2 As DataRow
        Dim mLoop2 As Integer
        Try
            ' The wait cursor is reset in the Finally block. It is also reset before each "not
            ' found" message, so the user does not see a busy cursor behind the message box.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString cannot be changed on an open connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each option is tested with its own If, not ElseIf. The branches run in the order 1
            ' to 6, and each one that is checked builds and shows its own report.
            If RadioButton1.Checked = True Then ' แสดงรายงานตามปี
                ' This select supplies the table and its columns. The aliases become the names the
                ' loop writes and the report reads.
                strSql = "Select Apname As Months, Totalall As Totalalls  "
                strSql = strSql & " From Recvhead Where Docno= 'Blank' "
                Select Case myDatabasetype
                    Case 0
                        ' myAdapter is shared form state. Its SelectCommand is bound to the
                        ' connection opened above, so Fill reuses that open connection rather than
                        ' opening its own.
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(strSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
                End Select
                ds = New DataSet
                ' The loop, the empty check and the report's data all look the table up by the
                ' name "Recvhead". This name must match in all three places.
                myAdapter.Fill(ds, "Recvhead")

                ' A blank year becomes 0, so every monthly query asks for Year(Days) = 0. Each
                ' month then sums to nothing and gets a 0 total.
                If Trim(TxtYear.Text) = "" Then
                    xyear = 0
                Else
                    ' The text is compared to a number, so non-numeric text throws here and is
                    ' reported by the Catch. A year above 2500 is shifted down by 543, so 2566
                    ' gives 2023.
                    If TxtYear.Text > 2500 Then
                        xyear = CInt(TxtYear.Text) - 543
                    Else
                        ' A year of 2500 or below is taken as Gregorian and used unchanged, so
                        ' 2023 stays 2023.
                        xyear = CInt(TxtYear.Text)
                    End If
                End If

                ' The range 0 to 12 gives one progress step per month.
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                For i = 1 To 12
                    ' One query runs per month, which makes 12 round trips per report.
                    strSql = "Select Sum(Totalall) As Totalalls From Recvhead Where Year(Days) = " & xyear & " "
                    ' The month number 1 to 12 is written into the SQL text as a literal. Only
                    ' receipts whose Buystatus is 'X' are summed.
                    strSql = strSql & " And Month(Days) =" & i & " And Buystatus='X'"
                    strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                    ' myCmd is not created in this method. It reuses the command object that
                    ' CleckPermission or SetStgroupcode created last, and only its text and
                    ' connection are reset here.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' Sum over no matching rows returns NULL, which becomes 0 below. So every
                    ' month still gets a row when it has no receipts.
                    mySqldr.Read()
                    ' A new row starts with 0 in each column, so a month never passes a null to
                    ' the report.
                    mrow = ds.Tables("Recvhead").NewRow
                    mrow.Item("Months") = 0
                    mrow.Item("Totalalls") = 0
                    If mySqldr.HasRows Then
                        ' Months takes the loop's month number, so the row for March holds 3.
                        mrow.Item("Months") = i
                        If Not IsDBNull(mySqldr("Totalalls")) Then
                            mrow.Item("Totalalls") = mySqldr("Totalalls")
                        Else
                            mrow.Item("Totalalls") = 0
                        End If
                    Else
                        mrow.Item("Totalalls") = 0
                    End If
                    ' The reader is closed before the next ExecuteReader because myCmd and the
                    ' connection are reused and these providers allow one open reader per
                    ' connection.
                    mySqldr.Close()

                    ' Rows are added in month order, so row index 0 is January and index 11 is
                    ' December.
                    ds.Tables("Recvhead").Rows.Add(mrow)

                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                ' The empty-table check runs only for a preview. A designer request goes on and
                ' opens the template even when the table has no rows.
                If mChkprintdata = "P" Then
                    If ds.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The template is read from myReportPath. A missing or unreadable file throws in
                ' Load, and the error is reported by the Catch below.
                myReportfullname = myReportPath & "\Rep_recvanalysisbyyear.mrt"

                reportst.ScriptLanguage = StiReportLanguageType.VB
                ' Load and Compile come before the variables are set, because the indexer writes
                ' them into the compiled report.
                reportst.Load(myReportfullname)
                reportst.Compile()
                ' The year is shown as typed, not as the converted value used in the queries.
                reportst("Showcondition") = LbYear.Text & " : " & TxtYear.Text
                ' The names Showcondition, Companyname and Printname are report variables. They
                ' must match the variable names defined in the template for the values to appear.
                reportst("Companyname") = myCompanyName
                reportst("Printname") = myUserName
                ' RegData registers the whole DataSet, so the template finds its data under the
                ' table name used in Fill.
                reportst.RegData(ds)
                If mChkprintdata = "P" Then
                    ' Show opens a preview window. Design opens the Stimulsoft designer on the
                    ' same template with the data already registered.
                    reportst.Show()
                Else
                    reportst.Design()
                End If
            End If

            ' The product report has the same twelve-month layout as the year report, plus a
            ' quantity column per month.
            If RadioButton2.Checked = True Then ' แสดงรายงานตามสินค้า
                ' Taxrate is aliased as Quans only to give the shaping table a third numeric
                ' column for the monthly quantity.
                strSql = "Select Apname As Months, Taxrate As Quans, Totalall As Totalalls  "
                strSql = strSql & " From Recvhead Where Docno= 'Blank' "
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
                ds = New DataSet
                myAdapter.Fill(ds, "Recvhead")

                strResult = ""
                ' Single quotes are doubled so the product code stays inside the SQL literal.
                strSql = "Select * From Stcodemain Where Stcode = '" & Replace(Trim(TxtStcode.Text), "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Read moves to the first matching product. HasRows then tells whether the typed
                ' code exists in Stcodemain.
                mySqldr.Read()
                ' An unknown product code stops the report here. Exit Sub inside Try still runs
                ' the Finally block, which resets the cursor and closes the connection.
                If mySqldr.HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                ' The description is shown in the report header as code = description.
                strResult = mySqldr.Item("Stdes")
                ' The lookup reader must be closed before the monthly queries run, because they
                ' reuse the same connection.
                mySqldr.Close()

                mSumPriceTotal = 0
                mFirstRow = False

                ' The year rule matches the year report: blank gives 0, and a value above 2500 is
                ' shifted down by 543.
                If Trim(TxtYear.Text) = "" Then
                    xyear = 0
                Else
                    If TxtYear.Text > 2500 Then
                        xyear = CInt(TxtYear.Text) - 543
                    Else
                        xyear = CInt(TxtYear.Text)
                    End If
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                For i = 1 To 12
                    ' Quantity and amount come from the View_recv lines for this product.
                    ' Recvhead.Totalall is not used in this report.
                    strSql = "Select Sum(Stquan) As Quans, Sum(Amount) As Totalalls From View_recv Where Year(Days) = " & xyear & " "
                    ' The product code is trimmed and its quotes are doubled, the same way as in
                    ' the Stcodemain lookup. This keeps the lookup and the monthly filter pointed
                    ' at the same code.
                    strSql = strSql & " And Month(Days) =" & i & " And Stcode = '" & Replace(Trim(TxtStcode.Text), "'", "''") & "' And Buystatus='X'"
                    strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' All three columns start at 0, so a month with no lines for the product still
                    ' shows zeros.
                    myAdddata = ds.Tables("Recvhead").NewRow
                    myAdddata.Item("Months") = 0
                    myAdddata.Item("Quans") = 0
                    myAdddata.Item("Totalalls") = 0
                    If mySqldr.HasRows Then
                        myAdddata.Item("Months") = i
                        ' Quantity and amount are checked for NULL one at a time. Each NULL sum
                        ' becomes 0 on its own.
                        If Not IsDBNull(mySqldr("Quans")) Then
                            myAdddata.Item("Quans") = mySqldr("Quans")
                        Else
                            myAdddata.Item("Quans") = 0
                        End If

                        If Not IsDBNull(mySqldr("Totalalls")) Then
                            myAdddata.Item("Totalalls") = mySqldr("Totalalls")
                        Else
                            myAdddata.Item("Totalalls") = 0
                        End If
                    Else
                        myAdddata.Item("Quans") = 0
                        myAdddata.Item("Totalalls") = 0
                    End If

                    mySqldr.Close()

                    ds.Tables("Recvhead").Rows.Add(myAdddata)
                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportfullname2 = myReportPath & "\Rep_recvanalysisbystcode.mrt"

                reportst.ScriptLanguage = StiReportLanguageType.VB
                reportst.Load(myReportfullname2)
                reportst.Compile()
                ' The condition line joins the year, the product code and the description found in
                ' Stcodemain. With label texts "Year" and "Product", it reads like "Year : 2567
                ' Product : A01 = Cola".
                reportst("Showcondition") = LbYear.Text & " : " & TxtYear.Text & _
                "          " & LbStcode.Text & " : " & TxtStcode.Text & " = " & strResult

                reportst("Companyname") = myCompanyName
                reportst("Printname") = myUserName
                reportst.RegData(ds)
                If mChkprintdata = "P" Then
                    reportst.Show()
                Else
                    reportst.Design()
                End If
            End If

            ' The group report sums line amounts per month, either for every group or for the one
            ' chosen in ComboStgroupcode.
            If RadioButton3.Checked = True Then    ' แสดงรายงานตามกลุ่มสินค้า
                strSql = "Select Apname As Months, Totalall As Totalalls  "
                strSql = strSql & " From Recvhead Where Docno= 'Blank' "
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
                ds = New DataSet
                myAdapter.Fill(ds, "Recvhead")

                If Trim(TxtYear.Text) = "" Then
                    xyear = 0
                Else
                    If TxtYear.Text > 2500 Then
                        xyear = CInt(TxtYear.Text) - 543
                    Else
                        xyear = CInt(TxtYear.Text)
                    End If
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                For i = 1 To 12
                    ' Amounts come from View_recv lines, not from Recvhead totals, because a group
                    ' filter applies to lines.
                    strSql = "Select Sum(Amount) As Totalalls From View_recv Where Year(Days) = " & xyear & " "
                    strSql = strSql & " And Month(Days) =" & i & " And Buystatus='X'"
                    strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                    ' Index 0 of the group combo means all groups, so no group filter is added.
                    If ComboStgroupcode.SelectedIndex <> 0 Then
                        ' GetStgroupcode takes the part of the combo text in front of " = ". For
                        ' "A01 = Drinks" the filter becomes Stgroupcode = 'A01'.
                        strSql = strSql & " And Stgroupcode = '" & GetStgroupcode() & "' "
                    End If
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    myAdddata = ds.Tables("Recvhead").NewRow
                    myAdddata.Item("Months") = 0
                    myAdddata.Item("Totalalls") = 0
                    If mySqldr.HasRows Then
                        myAdddata.Item("Months") = i
                        If Not IsDBNull(mySqldr("Totalalls")) Then
                            myAdddata.Item("Totalalls") = mySqldr("Totalalls")
                        Else
                            myAdddata.Item("Totalalls") = 0
                        End If
                    Else
                        myAdddata.Item("Totalalls") = 0
                    End If
                    mySqldr.Close()
                    ds.Tables("Recvhead").Rows.Add(myAdddata)
                    ProgressBar.Value = i
                Next
                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportfullname5 = myReportPath & "\Rep_recvanalysisbystgroupcode.mrt"

                reportst.ScriptLanguage = StiReportLanguageType.VB
                reportst.Load(myReportfullname5)
                reportst.Compile()
                ' The condition shows the full combo text, which is either "ALL" or "code =
                ' description".
                reportst("Showcondition") = LbYear.Text & " : " & TxtYear.Text & "         " & LbStgroupcode.Text & " : " & ComboStgroupcode.Text
                reportst("Companyname") = myCompanyName
                reportst("Printname") = myUserName
                reportst.RegData(ds)
                If mChkprintdata = "P" Then
                    reportst.Show()
                Else
                    reportst.Design()
                End If
            End If

            ' The pay-type report gives one row per month, with the receipt total split over four
            ' Buytype columns.
            If RadioButton4.Checked = True Then
                ' Cash, Credit, Free and Other are all aliased from Totalall only so that the
                ' table has four columns of the same type.
                strSql = "Select Apname As Months, Totalall As Cash, Totalall As Credit, Totalall As Free, Totalall As Other "
                strSql = strSql & " From Recvhead Where Docno= 'Blank' "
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
                ds = New DataSet
                myAdapter.Fill(ds, "Recvhead")

                If Trim(TxtYear.Text) = "" Then
                    xyear = 0
                Else
                    If TxtYear.Text > 2500 Then
                        xyear = CInt(TxtYear.Text) - 543
                    Else
                        xyear = CInt(TxtYear.Text)
                    End If
                End If

                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0

                For i = 1 To 12
                    ' The row is created once per month, before the four pay-type passes fill its
                    ' columns.
                    myAdddata = ds.Tables("Recvhead").NewRow
                    myAdddata.Item("Months") = 0
                    myAdddata.Item("Cash") = 0
                    myAdddata.Item("Credit") = 0
                    myAdddata.Item("Free") = 0
                    myAdddata.Item("Other") = 0
                    ' Buytype 1 to 4 fill Cash, Credit, Free and Other in that order. Each month
                    ' costs four queries, so the year costs 48. Buytype is compared as a quoted
                    ' string.
                    For mLoop = 1 To 4
                        strSql = "Select Sum(Totalall) As Totalalls From Recvhead Where Year(Days) = " & xyear & " "
                        strSql = strSql & " And Month(Days) =" & i & "  And Buytype = '" & mLoop & "' And Buystatus='X'"
                        strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        ' A pay type with a NULL total leaves its column at 0. Months is set by
                        ' any pass that returns a row.
                        If mySqldr.HasRows Then
                            myAdddata.Item("Months") = i
                            If Not IsDBNull(mySqldr("Totalalls")) Then
                                ' The column is chosen by comparing the text of mLoop with "1" to
                                ' "4". For example, mLoop 3 writes its total into Free.
                                If ("1").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Cash") = mySqldr("Totalalls")
                                ElseIf ("2").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Credit") = mySqldr("Totalalls")
                                ElseIf ("3").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Free") = mySqldr("Totalalls")
                                ElseIf ("4").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Other") = mySqldr("Totalalls")
                                End If
                            Else
                                ' A NULL total writes 0 into the same column, which already held 0
                                ' from the row's start.
                                If ("1").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Cash") = 0
                                ElseIf ("2").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Credit") = 0
                                ElseIf ("3").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Free") = 0
                                ElseIf ("4").Equals(mLoop.ToString) Then
                                    myAdddata.Item("Other") = 0
                                End If
                            End If
                        End If
                        mySqldr.Close()
                    Next
                    ' The row is added only after all four passes, so each month becomes one row
                    ' with four totals.
                    ds.Tables("Recvhead").Rows.Add(myAdddata)

                    ProgressBar.Value = i
                Next

                ProgressBar.Value = ProgressBar.Maximum

                If mChkprintdata = "P" Then
                    If ds.Tables("Recvhead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportfullname6 = myReportPath & "\Rep_recvanalysisbybuytype.mrt"

                reportst.ScriptLanguage = StiReportLanguageType.VB
                reportst.Load(myReportfullname6)
                reportst.Compile()
                ' This report's condition shows only the year. Pay-type columns need no other
                ' filter text.
                reportst("Showcondition") = LbYear.Text & " : " & TxtYear.Text & " "
                reportst("Companyname") = myCompanyName
                reportst("Printname") = myUserName
                reportst.RegData(ds)
                If mChkprintdata = "P" Then
                    reportst.Show()
                Else
                    reportst.Design()
                End If
            End If

            ' The price report lists, for one product and date range, each supplier's total
            ' quantity and average unit cost.
            If RadioButton5.Checked = True Then    ' แสดงรายงานตามราคา
                ' Quans and Costperunit are aliased from Totalall only to get columns that can
                ' hold the computed numbers.
                strSql = "Select Apcode,Aptitle,Apname,Totalall As Quans,Totalall As Costperunit "
                ' Stcode 'Blank' is used only to get the column layout. The real rows are copied
                ' in from ds2 below.
                strSql = strSql & " From View_recv Where Stcode= 'Blank' "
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
                ds = New DataSet
                myAdapter.Fill(ds, "View_recv")

                ' Grouping by supplier code, title and name gives one row per distinct combination
                ' for the chosen product and date range.
                strSql = "Select Apcode,Aptitle,Apname,Sum(Stquan) As Sumquans,Sum(Sumcost) As Sumcosts From View_recv  "
                ' SeekDate turns each picker's DateTime into the text placed in the SQL. Between
                ' includes both end dates.
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                strSql = strSql & " And BranchNo='" & myBranchNo & "' "
                strSql = strSql & " And Stcode ='" & Replace(TxtStcode.Text, "'", "''") & "' And Buystatus='X' Group by Apcode,Aptitle,Apname"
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
                ds2 = New DataSet
                ' ds2 keeps the grouped sums. They are copied into ds, so that the average can be
                ' added and only ds is registered with the report.
                myAdapter.Fill(ds2, "View_recv")

                With ds2
                    ' The bar's range is the number of grouped rows. With no rows the maximum is 0
                    ' and the loop body never runs.
                    ProgressBar.Maximum = ds2.Tables("View_recv").Rows.Count
                    ProgressBar.Minimum = 0
                    For mLoop = 0 To ds2.Tables("View_recv").Rows.Count - 1
                        myAdddata = ds.Tables("View_recv").NewRow
                        myAdddata("Apcode") = ds2.Tables("View_recv").Rows(mLoop)("Apcode")
                        myAdddata("Aptitle") = ds2.Tables("View_recv").Rows(mLoop)("Aptitle")
                        myAdddata("Apname") = ds2.Tables("View_recv").Rows(mLoop)("Apname")
                        ' Quans copies the raw sum, so a NULL quantity stays NULL in the report.
                        ' Costperunit falls back to 0 in that case.
                        myAdddata("Quans") = ds2.Tables("View_recv").Rows(mLoop)("Sumquans")
                        ' Average cost is total cost divided by total quantity, so 1200 / 40 gives
                        ' 30 per unit.
                        If IsDBNull(ds2.Tables("View_recv").Rows(mLoop)("Sumquans")) OrElse IsDBNull(ds2.Tables("View_recv").Rows(mLoop)("Sumcosts")) OrElse ds2.Tables("View_recv").Rows(mLoop)("Sumquans") = 0 Then
                            ' The guard sends a NULL sum or a zero quantity to 0, so the division
                            ' below never divides by zero or by NULL.
                            myAdddata("Costperunit") = 0
                        Else
                            myAdddata("Costperunit") = ds2.Tables("View_recv").Rows(mLoop)("Sumcosts") / ds2.Tables("View_recv").Rows(mLoop)("Sumquans")
                        End If
                        ds.Tables("View_recv").Rows.Add(myAdddata)
                        ' The value runs from 0 to count - 1 inside the loop and is set to Maximum
                        ' after it.
                        ProgressBar.Value = mLoop
                    Next
                    ProgressBar.Value = ProgressBar.Maximum
                End With

                ' Only preview stops on an empty result. The designer still opens on an empty
                ' table.
                If mChkprintdata = "P" Then
                    If ds.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                myReportfullname3 = myReportPath & "\Rep_recvanalysisbyprice.mrt"

                reportst.ScriptLanguage = StiReportLanguageType.VB
                reportst.Load(myReportfullname3)
                reportst.Compile()
                ' DateTime.Date drops the time of day. Each date is then turned into text by the
                ' current culture.
                reportst("Showcondition") = LbBeginday.Text & " : " & TxtBeginday.DateTime.Date & _
                "        " & LbEndday.Text & " : " & TxtEndday.DateTime.Date & " "
                ' Only this report sets Showcondition2. It carries the product code on its own
                ' line.
                reportst("Showcondition2") = LbStcode.Text & " : " & TxtStcode.Text & " "
                reportst("Companyname") = myCompanyName
                reportst("Printname") = myUserName
                reportst.RegData(ds)
                If mChkprintdata = "P" Then
                    reportst.Show()
                Else
                    reportst.Design()
                End If
            End If

            ' The ranking report lists the top suppliers for the date range, ranked by quantity or
            ' by amount.
            If RadioButton6.Checked = True Then
                ' This select only shapes the table that receives the ranked rows. Its aliases
                ' must match the names used in the copy loop.
                strSql = "Select  Apcode,Aptitle,Apname,Quan As SumQuan,Amount As SumAmount From View_recv "
                ' 'XXXXBLANKXXXX' is used only to get the column layout, the same way as the
                ' 'Blank' filters in the other branches.
                strSql = strSql & "Where Stcode='XXXXBLANKXXXX' "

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

                ds = New DataSet
                myAdapter.Fill(ds, "View_recv")

                ' This query sums the Quan and Amount columns of View_recv per supplier. The price
                ' report sums Stquan and Sumcost instead.
                strSql = "Select  Apcode,Aptitle,Apname,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount From View_recv "
                strSql = strSql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & "And " & SeekDate(TxtEndday.DateTime) & " And "
                strSql = strSql & " Buystatus = 'X' And BranchNo='" & myBranchNo & "' "
                ' Grouping by code, title and name gives one row per supplier combination. The
                ' Order By added next decides the ranking.
                strSql = strSql & " Group by Apcode,Aptitle,Apname "
                ' A ComboTop text starting with "1" ranks by quantity. Anything else ranks by
                ' amount.
                If Mid(ComboTop.Text, 1, 1) = "1" Then
                    ' For OleDb the sort repeats the aggregate expression, while the other
                    ' providers sort by the alias.
                    If myDatabasetype = 0 Then
                        strSql = strSql & "Order By Sum(Quan)  Desc "
                    Else
                        strSql = strSql & "Order By SumQuan Desc "
                    End If
                Else
                    If myDatabasetype = 0 Then
                        strSql = strSql & "Order By Sum(Amount)  Desc "
                    Else
                        strSql = strSql & "Order By SumAmount Desc "
                    End If
                End If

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
                ds2 = New DataSet
                ' The table name "Loop" keeps the ranked rows apart from the "View_recv" table in
                ' ds that the report reads.
                myAdapter.Fill(ds2, "Loop")

                ' The row count caps the requested number, so asking for the top 10 with 7
                ' suppliers gives 7 rows. Rows are taken in the query's sort order.
                mLoop2 = Convert.ToInt32(TxtTop.Value)
                If ds2.Tables("Loop").Rows.Count < TxtTop.Value Then
                    mLoop2 = ds2.Tables("Loop").Rows.Count
                End If

                ' After a reset TxtTop is 30, so with 45 suppliers rows 0 to 29 are copied. With
                ' no suppliers, mLoop2 is 0 and nothing is copied.
                For mLoop = 0 To mLoop2 - 1
                    myAdddata2 = ds.Tables("View_recv").NewRow
                    ' Supplier code, title and name are copied as they come, including any NULL
                    ' values.
                    myAdddata2("Apcode") = ds2.Tables("Loop").Rows(mLoop)("Apcode")
                    myAdddata2("Aptitle") = ds2.Tables("Loop").Rows(mLoop)("Aptitle")
                    myAdddata2("Apname") = ds2.Tables("Loop").Rows(mLoop)("Apname")
                    ' NULL sums become 0 so the report receives numbers.
                    If Not IsDBNull(ds2.Tables("Loop").Rows(mLoop)("SumQuan")) Then
                        myAdddata2("SumQuan") = ds2.Tables("Loop").Rows(mLoop)("SumQuan")
                    Else
                        myAdddata2("SumQuan") = 0
                    End If
                    If Not IsDBNull(ds2.Tables("Loop").Rows(mLoop)("SumAmount")) Then
                        myAdddata2("SumAmount") = ds2.Tables("Loop").Rows(mLoop)("SumAmount")
                    Else
                        myAdddata2("SumAmount") = 0
                    End If
                    ds.Tables("View_recv").Rows.Add(myAdddata2)
                Next

                If mChkprintdata = "P" Then
                    If ds.Tables("View_recv").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                myReportfullname4 = myReportPath & "\Rep_recvanalysisbytopdealerrankings.mrt"

                reportst.ScriptLanguage = StiReportLanguageType.VB
                reportst.Load(myReportfullname4)
                reportst.Compile()
                ' The dates here come from the pickers' Text, which is the control's display form,
                ' not the DateTime.Date used by the price report.
                reportst("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.Text & "  " & _
                LbEndday.Text & ": " & TxtEndday.Text & "  " & _
                LbTopcondition.Text & ": " & ComboTop.Text & "  " & _
                LbTopquan.Text & ": " & TxtTop.Text

                reportst("Companyname") = myCompanyName
                ' Only this report also receives Companytel.
                reportst("Companytel") = myCompanyTel
                reportst("Printname") = myUserName
                reportst.RegData(ds)
                If mChkprintdata = "P" Then
                    reportst.Show()
                Else
                    reportst.Design()
                End If
            End If

            ' The connection is closed before leaving. The Finally block closes it again, which an
            ' already closed ADO.NET connection allows.
            myConn.Close()

            ' Exit Sub inside Try still runs the Finally block.
            Exit Sub
        Catch myerror As Exception
            ' Any failure, including a bad year or a report file that cannot be loaded, ends here
            ' with the message. The Finally block still resets the cursor and closes the
            ' connection.
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Only the message is shown. No partly built report is opened after a failure.
            Exit Sub
        Finally
            ' Finally runs on every exit from the Try: normal end, each "not found" Exit Sub and
            ' the Catch. The cursor is always restored.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
