' Builds the form's transfer reports and opens each one in a preview or in the report designer.
' PrintData first checks the print or design permission flag. It then opens the shared connection
' with the provider chosen by myDatabasetype. For each checked option button it queries
' View_transfer by date range and branch, plus that option's filter, into a DataSet. Some options
' then fill a name or description column row by row with lookups through the shared myCmd and
' mySqldr. Last, it loads the matching .mrt template from myReportPath, sets its header variables
' and registers the data.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Partial Public Class Frm_reptransfer
    Inherits System.Windows.Forms.Form

#Region "Data Process"
    ''' <summary>
    ''' mChkprintdata "P" means preview and print; any other value opens the template in the
    ''' designer instead. Both modes use the same queries, so a change to a filter shows in both.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The permission check depends on the mode: printing is blocked only when mCanprint is
        ' "N", and design only when mCandesign is "N". A blocked call returns without any message,
        ' before a connection is created.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If

        ' Provider codes as paired here: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The adapter
        ' and command types chosen later use the same codes and must match this connection type.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mRep As Stimulsoft.Report.StiReport = New Stimulsoft.Report.StiReport
        Dim mReportName As String = ""
        Dim mStr As String = ""
        ' Builds a parameter placeholder for the current provider. OleDb gets a bare "?", which is
        ' matched by position and not by name. The others get "@" plus the name, matched by name.
        ' So under OleDb, the order of the AddWithValue calls must follow the order in which
        ' placeholders appear in the SQL text.
        Dim mPrm As Func(Of String, String) = Function(mName As String) If(myDatabasetype = 0, "?", "@" & mName)
        Try
            ' The wait cursor is reset in Finally, so it is restored on every exit path, including
            ' the early Exit Sub returns inside this Try.
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection that is still open from an earlier call is closed first, because
                ' ConnectionString cannot be changed on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each report option is a separate If, not an ElseIf chain. Every checked button runs
            ' its own query and opens its own report, one after another, on the same connection
            ' and the same mRep object.
            If RadioButton1.Checked = True Then
                ' Personname is selected a second time under the alias Username. This gives the
                ' DataTable a Username column that the loop below overwrites with the looked-up
                ' user's name.
                mStr = "Select View_transfer.*,View_transfer.Personname As Username From View_transfer "
                ' The date bounds are put into the SQL as text returned by SeekDate, not as
                ' parameters. Only the branch and the optional filters go through the provider's
                ' parameter collection.
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                ' Only one placeholder is in this query, so the single BranchNo parameter lines up
                ' under both positional and named binding.
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                ' The empty-result check runs only in print mode. In design mode an empty DataSet
                ' is still passed on, so the designer opens with the columns but no rows.
                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                Dim i As Integer
                ' One extra query per result row: each row's Usercode is looked up in the Usercode
                ' table on the still-open connection. With 50 transfer rows, this loop issues 50
                ' reader queries.
                For i = 0 To mDs.Tables("View_transfer").Rows.Count - 1
                    mStr = "Select * From Usercode Where Usercode =" & mPrm("Usercode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Parameters.Clear()
                        ' The parameters are cleared before the add and again after ExecuteReader.
                        ' This keeps the shared myCmd from carrying a stale parameter into its
                        ' next use, here or elsewhere on the form.
                        .Parameters.AddWithValue("@Usercode", mDs.Tables("View_transfer").Rows(i)("Usercode"))
                        mySqldr = .ExecuteReader()
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    ' HasRows tells whether the lookup found any match. A Usercode with no match
                    ' gets an empty name instead of keeping the Personname value copied in by the
                    ' alias.
                    If mySqldr.HasRows = True Then
                        ' The display name is Usertitle and Username joined by one space. For
                        ' example, title "Mr." and name "Smith" give "Mr. Smith".
                        mDs.Tables("View_transfer").Rows(i)("Username") = mySqldr.Item("Usertitle") & " " & mySqldr.Item("Username")
                    Else
                        mDs.Tables("View_transfer").Rows(i)("Username") = ""
                    End If
                    mySqldr.Close()
                Next

                ' The template file name picks the layout for this option. The template must read
                ' a data source named View_transfer, because that is the table name given to Fill.
                mReportName = myReportPath & "\Rep_transferdetailbyday.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                ' The template is compiled before the variables below are assigned, so the
                ' assignments go to the compiled report's variables.
                mRep.Compile()
                ' Showcondition is the header text of the chosen criteria. It pairs each label's
                ' caption with its value, for example "<begin label>: <begin date>  <end label>:
                ' <end date>", using only the date part of each picker.
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                ' RegData hands the filled DataSet to the report. This includes the values the
                ' loop rewrote, because the report reads the same DataTable.
                mRep.RegData(mDs)
                ' Show opens the report preview and Design opens the template designer, as chosen
                ' by mChkprintdata.
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()

            End If

            ' Per item report: transfers filtered by an optional Stcode range taken from the two
            ' text boxes and ordered by Days.
            If RadioButton2.Checked = True Then
                mStr = "Select * From View_transfer "
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The range filter has four cases. With both boxes filled, Stcode must be Between
                ' them. With only one filled, Stcode must equal that value. With neither filled,
                ' no Stcode condition is added. For example, begin "A01" and end "" gives Stcode =
                ' A01.
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mStr = mStr & " And Stcode Between " & mPrm("Multibegin") & " And " & mPrm("Multiend") & " "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mStr = mStr & " And Stcode =" & mPrm("Multiend") & " "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mStr = mStr & " And Stcode =" & mPrm("Multibegin") & " "
                End If
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                mStr = mStr & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                ' A parameter is added only for a box that is not empty, which matches the
                ' placeholders added above. The order Multibegin, Multiend, BranchNo follows the
                ' SQL text, as positional OleDb binding needs.
                If Not TxtMultibegin.Text = "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If Not TxtMultiend.Text = "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' This option fills no lookup columns; the rows from View_transfer go to the
                ' template as they were fetched.
                mReportName = myReportPath & "\Rep_transferbystcode.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                mRep.Compile()
                ' Both range boxes appear in the header as typed, even when empty, so an empty
                ' side shows as a label with no value.
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & _
                                        "  " & LbStbegin.Text & ": " & TxtMultibegin.Text & _
                                        "  " & LbStend.Text & ": " & TxtMultiend.Text
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                mRep.RegData(mDs)
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()
            End If

            ' Per person report: the same four-case range logic as the item report, applied to
            ' Personcode instead of Stcode.
            If RadioButton3.Checked = True Then
                mStr = "Select * From View_transfer "
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Both boxes filled gives Between; one box gives equality with that box; none
                ' gives no Personcode condition.
                If Not TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mStr = mStr & " And Personcode Between " & mPrm("Multibegin") & " And " & mPrm("Multiend") & " "
                ElseIf TxtMultibegin.Text = "" And Not TxtMultiend.Text = "" Then
                    mStr = mStr & " And Personcode =" & mPrm("Multiend") & " "
                ElseIf Not TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                    mStr = mStr & " And Personcode =" & mPrm("Multibegin") & " "
                End If
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                mStr = mStr & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                ' Parameters are added in the same order the placeholders appear in the WHERE
                ' clause, ahead of BranchNo.
                If Not TxtMultibegin.Text = "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multibegin", TxtMultibegin.Text)
                If Not TxtMultiend.Text = "" Then myAdapter.SelectCommand.Parameters.AddWithValue("@Multiend", TxtMultiend.Text)
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The range captions come from LbMultibegin and LbMultiend here, unlike the item
                ' report, which uses LbStbegin and LbStend.
                mReportName = myReportPath & "\Rep_transferbypersoncode.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                mRep.Compile()
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & _
                                        "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & _
                                        "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                mRep.RegData(mDs)
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()
            End If

            ' Per source location report. Stdes is aliased as Locationdesc so that a writable
            ' column exists, and the loop below overwrites it with the source location's name.
            If RadioButton4.Checked = True Then
                Dim mCode As String = ""
                mStr = "Select View_transfer.*,View_transfer.Stdes As Locationdesc From View_transfer "
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' SelectedIndex 0 in the location combo means no location filter. Any other entry
                ' is turned into a code by GetLocationcode and matched against Locationsrc.
                If Not ComboLocationmain.SelectedIndex = 0 Then
                    mCode = GetLocationcode()
                    mStr = mStr & " And Locationsrc =" & mPrm("Locationcode") & " "
                End If
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                mStr = mStr & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                ' This uses the same SelectedIndex test as when the SQL was built, so the
                ' parameter exists exactly when its placeholder does.
                If Not ComboLocationmain.SelectedIndex = 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", mCode)
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim i As Integer
                ' For each row, the Locationsrc code is looked up in the Locationcode table. Its
                ' Locationdes value becomes the row's Locationdesc, or an empty string when no
                ' match is found.
                For i = 0 To mDs.Tables("View_transfer").Rows.Count - 1
                    mStr = " Select * From Locationcode Where Locationcode =" & mPrm("Locationcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Parameters.Clear()
                        ' The key here is the row's Locationsrc. The destination report below uses
                        ' the same lookup SQL but keys on Locationdes instead.
                        .Parameters.AddWithValue("@Locationcode", mDs.Tables("View_transfer").Rows(i)("Locationsrc"))
                        mySqldr = .ExecuteReader()
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDs.Tables("View_transfer").Rows(i)("Locationdesc") = mySqldr.Item("Locationdes")
                    Else
                        mDs.Tables("View_transfer").Rows(i)("Locationdesc") = ""
                    End If
                    mySqldr.Close()
                Next

                ' The header shows the combo's visible text, so with index 0 it shows whatever the
                ' first entry reads.
                mReportName = myReportPath & "\Rep_transferbylocationsrc.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                mRep.Compile()
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & _
                                        "  " & LbLocationmain.Text & ": " & ComboLocationmain.Text
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                mRep.RegData(mDs)
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()
            End If


            ' Per destination location report. It mirrors the source report, but the filter and
            ' the lookup use the destination column.
            If RadioButton5.Checked = True Then
                Dim mCode As String = ""
                mStr = "Select View_transfer.*, View_transfer.Stdes As Locationdesc From View_transfer "
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If Not ComboLocationmain.SelectedIndex = 0 Then
                    mCode = GetLocationcode()
                    ' The combo's code is compared with Locationdes, the destination code column,
                    ' and not with Locationsrc.
                    mStr = mStr & " And Locationdes =" & mPrm("Locationcode") & " "
                End If
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                mStr = mStr & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                If Not ComboLocationmain.SelectedIndex = 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@Locationcode", mCode)
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim i As Integer
                For i = 0 To mDs.Tables("View_transfer").Rows.Count - 1
                    mStr = " Select * From Locationcode Where Locationcode =" & mPrm("Locationcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Parameters.Clear()
                        ' In View_transfer, Locationdes holds a location code. It is the key for
                        ' the lookup, while the Locationdes read back from the Locationcode table
                        ' is that location's description.
                        .Parameters.AddWithValue("@Locationcode", mDs.Tables("View_transfer").Rows(i)("Locationdes"))
                        mySqldr = .ExecuteReader()
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDs.Tables("View_transfer").Rows(i)("Locationdesc") = mySqldr.Item("Locationdes")
                    Else
                        mDs.Tables("View_transfer").Rows(i)("Locationdesc") = ""
                    End If
                    mySqldr.Close()
                Next

                mReportName = myReportPath & "\Rep_transferbylocationdes.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                mRep.Compile()
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & _
                                        "  " & LbLocationmain.Text & ": " & ComboLocationmain.Text
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                mRep.RegData(mDs)
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()
            End If

            ' Per item group report. Stdes is aliased as Stgroupdes so the loop can replace it
            ' with the group description.
            If RadioButton6.Checked = True Then
                Dim mCode As String = ""
                mStr = "Select View_transfer.*,View_transfer.Stdes As Stgroupdes From View_transfer "
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' SelectedIndex 0 means all groups. Any other entry is turned into a code by
                ' GetStgroupcode and used as an equality filter on Stgroupcode.
                If Not ComboStgroupcode.SelectedIndex = 0 Then
                    mCode = GetStgroupcode()
                    mStr = mStr & " And Stgroupcode =" & mPrm("Stgroupcode") & " "
                End If
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                mStr = mStr & " Order by Days "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                If Not ComboStgroupcode.SelectedIndex = 0 Then myAdapter.SelectCommand.Parameters.AddWithValue("@Stgroupcode", mCode)
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                Dim i As Integer
                For i = 0 To mDs.Tables("View_transfer").Rows.Count - 1
                    ' Each row's Stgroupcode is looked up in the Stgroupcode table. A missing
                    ' group leaves an empty Stgroupdes instead of the item description from the
                    ' alias.
                    mStr = " Select * From Stgroupcode Where Stgroupcode =" & mPrm("Stgroupcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Stgroupcode", mDs.Tables("View_transfer").Rows(i)("Stgroupcode"))
                        mySqldr = .ExecuteReader()
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mDs.Tables("View_transfer").Rows(i)("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    Else
                        mDs.Tables("View_transfer").Rows(i)("Stgroupdes") = ""
                    End If
                    mySqldr.Close()
                Next

                mReportName = myReportPath & "\Rep_transferbystgroupcode.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                mRep.Compile()
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & _
                                        "  " & LbStgroupcode.Text & ": " & ComboStgroupcode.Text
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                mRep.RegData(mDs)
                ' Only in this option's flow is the group combo's text used in the header.
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()
            End If

            ' Summary report: a total quantity for the date range and branch, with no optional
            ' filter and no per-row lookup.
            If RadioButton7.Checked = True Then
                ' Sum(Quan) is returned as Quans, one row for each distinct combination of the
                ' grouped columns. Two transfers of the same item between the same locations, with
                ' quantities 3 and 5, give one row with Quans 8.
                mStr = "Select Stcode, Stdes, Usecount, Locationsrc, Locationdes, Sum(Quan) As Quans From View_transfer "
                mStr = mStr & " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                mStr = mStr & " And BranchNo=" & mPrm("BranchNo") & " "
                ' Every non-summed column in the SELECT list is also in Group By. Adding a
                ' selected column means adding it here too.
                mStr = mStr & " Group By Stcode, Stdes, Usecount, Locationsrc, Locationdes "
                mStr = mStr & " Order by Stcode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
                End Select
                ' The query has only the BranchNo placeholder, so it is the only parameter.
                myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Dim mDs As New DataSet
                myAdapter.Fill(mDs, "View_transfer")

                If mChkprintdata = "P" Then
                    If mDs.Tables("View_transfer").Rows.Count = 0 Then
                        Windows.Forms.Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' Since the summary has no extra filters, its header shows only the date range.
                mReportName = myReportPath & "\Rep_transferbytotal.mrt"
                mRep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mRep.Load(mReportName)
                mRep.Compile()
                mRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & _
                                        "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                mRep("Companyname") = myCompanyName
                mRep("Companytel") = myCompanyTel
                mRep("Printname") = myUserName
                mRep.RegData(mDs)
                If mChkprintdata = "P" Then mRep.Show() Else mRep.Design()
            End If
            ' The connection is closed after the last checked option has run. Finally closes it
            ' again, and calling Close on a closed ADO.NET connection does not throw.
            myConn.Close()
        Catch ex As Exception
            ' Any failure in connecting, querying, loading the template or opening the report ends
            ' all remaining options. It shows mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This runs on every exit, whether normal, early Exit Sub or exception, so the cursor
            ' is always reset and the shared connection is not left open.
            Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

#End Region

End Class
