' Builds and displays reports over the Pohead table and the View_po view. PrintData checks which
' of ten radio buttons is selected and builds the SQL for that report. It fills a DataSet over a
' connection whose provider follows myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), loads the
' matching Stimulsoft .mrt template from myReportPath, and then either previews the report or
' opens it in the designer. User-typed filter values go through AddSqlParam, which stores each
' value in a list and returns a placeholder to splice into the SQL. SetSqlParams later binds that
' same list to the command in the same order, so every list must pass through both calls in that
' sequence. Date bounds come from SeekDate and are joined into the SQL text directly, and two
' reports run a lookup per row on the open connection to fill a display column before the data
' reaches the report.
Partial Public Class Frm_reppo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mChkprintdata selects the mode: "P" previews the finished report, and any other value opens
    ''' the template in the Stimulsoft designer. Every report block below reuses the single
    ''' connection and the single StiReport created here. The Finally block closes the connection on
    ''' every exit path, including the early Exit Sub calls taken when no rows match.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim myDs As DataSet
        Dim myReport As Stimulsoft.Report.StiReport
        Dim mySql As String
        Dim grpdrRep As DataRow
        ' myParams holds the values for the main query of a block. myCmdParams is rebuilt for each
        ' per-row lookup, so its placeholders always restart at the first number.
        Dim myParams As List(Of Object)
        Dim myCmdParams As List(Of Object)

        ' Permission gate: preview is governed by mCanprint and design by mCandesign. A value of
        ' "N" leaves silently, before any connection or report object is created.
        Select Case mChkprintdata
            Case "P"
                If mCanprint = "N" Then
                    Exit Sub
                End If
            Case Else
                If mCandesign = "N" Then
                    Exit Sub
                End If
        End Select

        'Check Database Type
        Select Case myDatabasetype
            ' A new provider-specific connection is made on each call. The same index selects the
            ' adapter and command classes in every block below, so all of these Select Case lists
            ' must keep the same numbering.
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        myReport = New Stimulsoft.Report.StiReport
        mySql = ""

        Try
            ' The wait cursor is reset in Finally, and also before each not-found message, so the
            ' message box does not appear under a busy cursor.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' ConnectionString can only be assigned while an ADO.NET connection is closed,
                ' which is why an open connection is closed first.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The ten report blocks are separate If tests rather than ElseIf. Each block builds
            ' its own SQL, DataSet and template path, and they all share myConn, myAdapter and
            ' myReport.
            If RadioButton1.Checked Then
                Dim myReportFile As String
                mySql = "Select * From Pohead "
                ' BETWEEN includes both end dates. SeekDate's result is concatenated into the SQL
                ' text rather than bound as a parameter, so it must already be a literal the
                ' active provider accepts. This block has no text filters, so no parameter list is
                ' used.
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                mySql = mySql & " Order by Days,Docno "

                ' The adapter and command must come from the same provider as myConn, because each
                ' provider's command accepts only its own connection type.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select

                myDs = New DataSet
                ' The table is named "Pohead" here, and the row-count test below looks it up by
                ' that name.
                myAdapter.Fill(myDs, "Pohead")

                ' Only preview mode stops on an empty result. Design mode carries on, so the
                ' template can still be opened and edited when no rows match.
                If mChkprintdata = "P" Then
                    If myDs.Tables("Pohead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Exit Sub inside Try still runs Finally, which calls Close a second time.
                        ' Closing an already-closed ADO.NET connection does not throw.
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_pobyday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                ' Values are assigned after Compile so they reach the compiled report instance.
                ' Showcondition, Companyname, Companytel and Printname are matched by name to the
                ' template's variables.
                myReport.Load(myReportFile)
                myReport.Compile()
                ' Showcondition is the caption of the filters used. It pairs each label's text
                ' with its chosen date, and .Date drops the time of day.
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date
                myReport("Companyname") = myCompanyName
                myReport("Companytel") = myCompanyTel
                myReport("Printname") = myUserName
                ' RegData hands the filled DataSet to the report. Show then opens the preview, or
                ' Design opens the designer with the same data.
                myReport.RegData(myDs)
                If mChkprintdata = "P" Then
                    myReport.Show()
                Else
                    myReport.Design()
                End If
            End If

            If RadioButton2.Checked Then
                Dim myReportFile As String
                ' A new list is created for each report because placeholders are numbered from the
                ' list's Count. A reused list would shift every number.
                myParams = New List(Of Object)
                mySql = "Select * From Pohead "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                ' Code range filter: when both boxes are filled, BETWEEN is used and both ends are
                ' included. When only one box is filled, the filter is equality on that value.
                ' When both are empty, no code filter is added. For example, with a begin value of
                ' "A001" and a blank end on SQL Server, the clause becomes " And Apcode =@p1 " and
                ' the list holds "A001".
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySql = mySql & " And Apcode Between " & AddSqlParam(myParams, TxtMultibegin.Text) & " And " & AddSqlParam(myParams, TxtMultiend.Text) & " "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySql = mySql & " And Apcode =" & AddSqlParam(myParams, TxtMultiend.Text) & " "
                    Else
                        If TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                            mySql = mySql & " And Apcode =" & AddSqlParam(myParams, TxtMultibegin.Text) & " "
                        End If
                    End If
                End If

                mySql = mySql & "  Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                ' Parameters must be bound after the command exists and before Fill. They are
                ' added in list order, which is the order OleDb's positional "?" markers need.
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "Pohead")

                If mChkprintdata = "P" Then
                    If myDs.Tables("Pohead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_pobyapcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                ' The caption also shows both code boxes exactly as typed, including when one or
                ' both are blank.
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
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

            If RadioButton3.Checked Then
                Dim myReportFile As String
                myParams = New List(Of Object)
                mySql = "Select * From Pohead "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Taxtype is compared with only the first character of the combo's text. An empty
                ' combo gives an empty string, so the filter then matches only rows whose Taxtype
                ' is empty.
                mySql = mySql & " And Taxtype =" & AddSqlParam(myParams, Mid(ComboTaxtype.Text, 1, 1)) & " "

                mySql = mySql & " Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "Pohead")

                If mChkprintdata = "P" Then
                    If myDs.Tables("Pohead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_pobytaxtype.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                ' The caption shows the full combo text, while the query used only its first
                ' character.
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbTaxtype.Text & ": " & ComboTaxtype.Text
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

            If RadioButton4.Checked Then
                Dim myReportFile As String
                myParams = New List(Of Object)
                mySql = "Select * From Pohead "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same single-character rule as the Taxtype report, applied to Buytype.
                mySql = mySql & " And Buytype =" & AddSqlParam(myParams, Mid(ComboBuytype.Text, 1, 1)) & " "

                mySql = mySql & " Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "Pohead")

                If mChkprintdata = "P" Then
                    If myDs.Tables("Pohead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_pobybuytype.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbBuytype.Text & ": " & ComboBuytype.Text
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

            If RadioButton5.Checked Then
                Dim myReportFile As String
                myParams = New List(Of Object)
                ' Apname is repeated under the alias Username so that the filled table has a
                ' Username column. The loop below overwrites it with the name from Usercode, and
                ' rows with no match keep their Apname value.
                mySql = "Select *,Apname As Username From Pohead "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    ' The same begin/end rules as the Apcode filter, applied to Usercode.
                    mySql = mySql & " And Usercode Between " & AddSqlParam(myParams, TxtMultibegin.Text) & " And " & AddSqlParam(myParams, TxtMultiend.Text) & " "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySql = mySql & " And Usercode =" & AddSqlParam(myParams, TxtMultiend.Text) & " "
                    Else
                        If TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                            mySql = mySql & " And Usercode =" & AddSqlParam(myParams, TxtMultibegin.Text) & " "
                        End If
                    End If
                End If

                mySql = mySql & "  Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "Pohead")

                If mChkprintdata = "P" Then
                    If myDs.Tables("Pohead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' One lookup runs per fetched row on the connection that is already open. mySqldr
                ' is closed at the end of each pass because an open reader would block the next
                ' ExecuteReader on this connection.
                For I As Integer = 0 To myDs.Tables("Pohead").Rows.Count - 1
                    mySql = "Select * From Usercode "
                    myCmdParams = New List(Of Object)
                    ' The row's Usercode goes into a new list, so its placeholder is always "@p1",
                    ' or "?" for OleDb.
                    mySql &= " Where Usercode=" & AddSqlParam(myCmdParams, myDs.Tables("Pohead").Rows(I)("Usercode")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                    End With
                    SetSqlParams(myCmd, myCmdParams)
                    mySqldr = myCmd.ExecuteReader
                    ' Read moves to the first result row, and HasRows then shows whether Usercode
                    ' had a match. Only that first row's Username is copied.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        myDs.Tables("Pohead").Rows(I)("Username") = mySqldr.Item("Username")
                    End If
                    mySqldr.Close()
                    ' Parameters are cleared before the next pass. SetSqlParams also clears them
                    ' before adding the new ones.
                    myCmd.Parameters.Clear()
                Next I

                'Report Define 
                myReportFile = myReportPath & "\Rep_pobyusercode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()

                ' This caption reuses the shared code boxes but labels them with LbUserbegin and
                ' LbUserend.
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " & LbUserend.Text & ": " & TxtMultiend.Text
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

            If RadioButton6.Checked Then
                Dim myReportFile As String
                ' This block has no text filters and binds no parameters. The table is filled as
                ' "View_po", which the row-count test and the template lookup rely on.
                mySql = "Select * From View_po "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                mySql = mySql & " Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "View_po")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_po").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_podetailbyday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date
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

            If RadioButton7.Checked Then
                Dim myReportFile As String
                myParams = New List(Of Object)
                mySql = "Select * From View_po "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                ' The same begin/end code rules as the Pohead Apcode report, applied here to
                ' View_po.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mySql = mySql & " And Apcode Between " & AddSqlParam(myParams, TxtMultibegin.Text) & " And " & AddSqlParam(myParams, TxtMultiend.Text) & " "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySql = mySql & " And Apcode =" & AddSqlParam(myParams, TxtMultiend.Text) & " "
                    Else
                        If TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                            mySql = mySql & " And Apcode =" & AddSqlParam(myParams, TxtMultibegin.Text) & " "
                        End If
                    End If
                End If

                mySql = mySql & "  Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "View_po")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_po").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_podetailbyapcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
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

            If RadioButton8.Checked Then
                Dim myReportFile As String
                myParams = New List(Of Object)
                ' Totals View_po per Stgroupcode, Stcode, Stdes and Usecount group, summing Quan,
                ' Cost, Sumcost, Reduceitemmoney and Amount. Stdes is also selected as Stgroupdes
                ' only to create that column. The loop below replaces it with the group
                ' description, and rows without a group match keep the item's Stdes.
                mySql = "Select Stgroupcode, Stcode, Stdes, Usecount, Stdes As Stgroupdes, Sum(Quan) As Quans, "
                mySql = mySql & " Sum(Cost) As Costs, Sum(Sumcost) As Sumcosts, Sum(Reduceitemmoney) As Reduceitemmoneys, "
                mySql = mySql & " Sum(Amount) As Amounts From View_po "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                ' Selected index 0 means no group filter. Any other selection filters on the value
                ' returned by GetStgroupcode, bound as a parameter.
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    mySql = mySql & " And Stgroupcode=" & AddSqlParam(myParams, GetStgroupcode()) & " "
                End If

                ' Group By lists every non-aggregated column. Stgroupdes is allowed because it is
                ' an alias of the grouped Stdes.
                mySql = mySql & " Group by Stgroupcode, Stcode, Stdes, Usecount"

                mySql = mySql & " Order by Stgroupcode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "View_po")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_po").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Runs one Stgroupcode lookup per aggregated row, so a group code shared by
                ' several rows is queried once for each of those rows.
                For I As Integer = 0 To myDs.Tables("View_po").Rows.Count - 1
                    mySql = "Select * From Stgroupcode "
                    myCmdParams = New List(Of Object)
                    mySql &= " Where Stgroupcode=" & AddSqlParam(myCmdParams, myDs.Tables("View_po").Rows(I)("Stgroupcode")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                    End With
                    SetSqlParams(myCmd, myCmdParams)
                    mySqldr = myCmd.ExecuteReader
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' Only the first matching row's Stgroupdes is used, and the reader is
                        ' closed before the next pass opens another one.
                        myDs.Tables("View_po").Rows(I)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    End If
                    mySqldr.close()
                    myCmd.Parameters.Clear()
                Next I

                'Report Define 
                myReportFile = myReportPath & "\Rep_podetailbystgroupcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                ' The caption uses the combo's full text, including when index 0 (no filter) is
                ' selected.
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbStgroupcode.Text & ": " & ComboStgroupcode.Text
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

            If RadioButton9.Checked Then
                Dim myReportFile As String
                myParams = New List(Of Object)
                mySql = "Select * From View_po "
                mySql = mySql & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    ' The same begin/end rules, applied to Stcode.
                    mySql = mySql & " And Stcode Between " & AddSqlParam(myParams, TxtMultibegin.Text) & " And " & AddSqlParam(myParams, TxtMultiend.Text) & " "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        mySql = mySql & " And Stcode =" & AddSqlParam(myParams, TxtMultiend.Text) & " "
                    Else
                        If TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                            mySql = mySql & " And Stcode =" & AddSqlParam(myParams, TxtMultibegin.Text) & " "
                        End If
                    End If
                End If

                ' Ordering by Stcode first keeps each item's rows together, sorted by date and
                ' document number within the item.
                mySql = mySql & " Order by Stcode,Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select
                SetSqlParams(myAdapter.SelectCommand, myParams)

                myDs = New DataSet
                myAdapter.Fill(myDs, "View_po")

                If mChkprintdata = "P" Then
                    If myDs.Tables("View_po").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_podetailbystcode.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date & "  " & LbStbegin.Text & ": " & TxtMultibegin.Text & "  " & LbStend.Text & ": " & TxtMultiend.Text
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

            If RadioButton10.Checked Then
                Dim myReportFile As String
                mySql = "Select * From Pohead "
                ' This report filters on Sendday rather than Days, but it still orders the rows by
                ' Days and then Docno.
                mySql = mySql & " Where Sendday Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "

                mySql = mySql & " Order by Days,Docno "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End Select

                myDs = New DataSet
                myAdapter.Fill(myDs, "Pohead")

                If mChkprintdata = "P" Then
                    If myDs.Tables("Pohead").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                'Report Define 
                myReportFile = myReportPath & "\Rep_pobysendday.mrt"
                myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB

                myReport.Load(myReportFile)
                myReport.Compile()
                myReport("Showcondition") = LbBeginday.Text & ": " & CDate(TxtBeginday.DateTime).Date & "  " & LbEndday.Text & ": " & CDate(TxtEndday.DateTime).Date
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

            ' Closes the connection on the normal path. Finally closes it again, which is
            ' harmless.
            myConn.Close()
        Catch ex As Exception
            ' Any failure while connecting, querying, loading, compiling or showing the template
            ' is reported as mErrorMsg followed by the exception text. Finally still restores the
            ' cursor and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on every exit, including each not-found Exit Sub and the exit after an error
            ' message.
            myConn.Close()
        End Try
    End Sub

    Private Function AddSqlParam(ByVal myParamList As List(Of Object), ByVal myValue As Object) As String
        myParamList.Add(myValue)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@p" & myParamList.Count
    End Function

    Private Sub SetSqlParams(ByVal myCommand As Object, ByVal myParamList As List(Of Object))
        myCommand.Parameters.Clear()
        For I As Integer = 0 To myParamList.Count - 1
            ' The index is shifted by one so the names start at "@p1". This matches AddSqlParam,
            ' which numbers from the list count after each add.
            myCommand.Parameters.AddWithValue("@p" & (I + 1), myParamList(I))
        Next I
    End Sub
End Class
