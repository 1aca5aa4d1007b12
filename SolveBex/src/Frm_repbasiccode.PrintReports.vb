' Builds one of twelve reports from a data-entry form, or opens its template in a designer,
' depending on which radio button is checked and on the form's code range, group, month, level,
' year and count controls. PrintData opens a connection for the configured provider and builds a
' SELECT whose typed values go through AddParam. It fills a DataSet and, for most options, runs a
' second query per row to fold phone and fax numbers into placeholder columns. It then loads a
' .mrt template into a Stimulsoft StiReport, compiles it, sets header variables, registers the
' DataSet and previews or designs it. AddParam lets one SQL text work on OleDb, SqlClient and
' MySQL by returning a positional "?" or a named marker, so parameters must be added in the order
' their markers appear. The connection, adapter, reusable myCmd command and mySqldr reader are not
' local to these methods, and every step relies on their shared state.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_repbasiccode
    Inherits Form

    ''' <summary>
    ''' mChkprintdata picks the outcome: "P" previews the filled report with RPT.Show and turns on
    ''' the empty-result warning, while any other value opens the template in the Stimulsoft
    ''' designer with RPT.Design. Each checked radio button runs its own independent If block below,
    ''' and all blocks share one connection, one StiReport instance and the same Try/Finally
    ''' cleanup.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)

        ' DS is replaced with a new DataSet inside every branch before Fill, so tables from one
        ' option are never mixed into the data registered by another.
        Dim DS As DataSet
        Dim RPT As StiReport
        Dim mSql, mReportName As String
        Dim mSelCmd As IDbCommand
        Dim I As Integer

        ' Each branch that gathers phone numbers has its own pair of accumulator strings and pair
        ' of counters, marked by a numeric suffix; all of them are reset for every row, so no
        ' value carries over between rows or branches.
        Dim mArfax13, mArtel13 As String
        Dim mCountArfax13, mCountArtel13 As Integer

        Dim mArfax8, mArtel8 As String
        Dim mCountArfax8, mCountArtel8 As Integer

        Dim mArfax2, mArtel2 As String
        Dim mCountArfax2, mCountArtel2 As Integer

        Dim mApfax6, mAptel6 As String
        Dim mCountApfax6, mCountAptel6 As Integer

        Dim mApfax7, mAptel7 As String
        Dim mCountApfax7, mCountAptel7 As Integer

        Dim mApfax9, mAptel9 As String
        Dim mCountApfax9, mCountAptel9 As Integer

        Dim mArfax9, mArtel9 As String
        Dim mCountArfax9, mCountArtel9 As Integer

        ' BeginDate, EndDate, mYear2 and mDay2 are used only by the RadioButton10 block, while
        ' mYear1 is shared by the RadioButton10 and RadioButton11 blocks.
        Dim BeginDate, EndDate As Date
        Dim mYear1, mYear2, mDay2 As Integer

        Dim mArfax11, mArtel11 As String
        Dim mCountArfax11, mCountArtel11 As Integer


        ' Printing is refused when mCanprint is "N" and designing is refused when mCandesign is
        ' "N"; any other value lets the call through. The return happens before the connection or
        ' report are touched, so there is nothing to clean up.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' myDatabasetype selects the ADO.NET provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL.
        ' The same mapping is repeated for every adapter below, so adding a provider means
        ' extending each Select Case; any other value leaves myConn holding whatever object it
        ' already had.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' One StiReport is created for the whole call, and each branch loads its own template file
        ' into this same instance.
        RPT = New StiReport
        mSql = ""

        Try

            ' The wait cursor is set before the connection opens and is reset both in the early
            ' exits and in Finally, so every path out of the method restores the default cursor.
            Cursor.Current = Cursors.WaitCursor

            ' ConnectionString can only be changed while the connection is closed, hence the
            ' close-if-open before assigning it. myStrConn must be in the format of the provider
            ' chosen above.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '---------------------------------------------------------------------------------------------------------
            If RadioButton1.Checked = True Then '1
                ' mSelCmd comes from the open connection, so it already has the right provider
                ' type and connection. AddParam appends parameters to it while the SQL text is
                ' being assembled, and the finished text is assigned once the clauses are
                ' complete.
                mSelCmd = myConn.CreateCommand()
                ' Arname is selected twice under the aliases Artel and Arfax only to create two
                ' extra columns in the filled table. The phone loop below overwrites both for
                ' every row, either with joined numbers or with an empty string.
                mSql = "Select Arcode.*,Arname As Artel,Arname As Arfax From Arcode "
                ' Code-range rule shared by most branches: with both boxes filled the query uses
                ' BETWEEN begin AND end; with only one box filled it uses an exact match on that
                ' box; with both empty no code condition is added. Begin "A001" and end "A050"
                ' give Arcode Between @p0 And @p1, or ? And ? under OleDb, with the parameters
                ' added in that order.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Arcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                ' Any group entry other than the first adds a group filter, and a SelectedIndex of
                ' -1 also passes this test. The filter starts with Where or And depending on
                ' whether the code-range block already opened a WHERE clause, which happens
                ' exactly when at least one code box is filled.
                If ComboArgroupcode.SelectedIndex <> 0 Then
                    If TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " Where Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    Else
                        mSql = mSql & " And Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    End If

                End If

                ' Ordering by code sets the report's row order; the phone loop below walks rows by
                ' index and does not depend on it.
                mSql = mSql & " Order By Arcode "
                mSelCmd.CommandText = mSql

                ' The adapter type has to match the provider of mSelCmd. Fill uses the connection
                ' as it is and leaves it open, and the per-row queries below rely on that.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select

                DS = New DataSet
                ' The table name given to Fill is also how the code addresses the table below and
                ' the name under which RegData passes it to the template, so renaming it means
                ' changing the lookups and the template's data source as well.
                myAdapter.Fill(DS, "Arcode")

                ' The empty-result warning applies only when previewing; in design mode an empty
                ' DataSet still goes to the designer. The connection is closed before Exit Sub and
                ' closed again in Finally, which ADO.NET connections accept.
                If mChkprintdata = "P" Then
                    If DS.Tables("Arcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' For each row, a second query reads that code's Arphone rows through the shared
                ' myCmd. Clearing its parameters first resets the counter AddParam uses, so the
                ' marker is @p0, or ?, no matter how many rows came before.
                For I = 0 To DS.Tables("Arcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Arphone Where Arcode=" & AddParam(myCmd, DS.Tables("Arcode").Rows(I).Item("Arcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        ' An open reader generally blocks further commands on the same connection,
                        ' so this reader has to be closed before the next row's ExecuteReader; the
                        ' Close after the loop does that for every row.
                        mySqldr = .ExecuteReader()
                    End With

                    ' The accumulators restart empty for every row so one code's numbers never
                    ' spill into the next row's columns.
                    mArfax13 = ""
                    mArtel13 = ""
                    mCountArtel13 = 0
                    mCountArfax13 = 0

                    ' Each Arphone row is routed by Arphonetype: the value "4" goes to the fax
                    ' string and every other value goes to the telephone string. The two
                    ' conditions exclude each other, so each row lands in exactly one list.
                    Do While mySqldr.Read

                        If mySqldr.Item("Arphonetype") <> "4" Then
                            mCountArtel13 = mCountArtel13 + 1
                            ' The counter rises for every telephone row but only the first two are
                            ' appended, so the column holds at most two numbers. With three
                            ' telephone rows, rows 1 and 2 are kept and row 3 is counted and
                            ' ignored.
                            If mCountArtel13 < 3 Then
                                mArtel13 = mArtel13 & ("," + mySqldr.Item("Arphoneno"))
                                ' An extension is added after a hyphen only when Arphoneext is
                                ' non-empty; number 021234567 with extension 12 appends
                                ' ",021234567-12".
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArtel13 = mArtel13 & ("-" & mySqldr.Item("Arphoneext"))
                                End If

                            End If
                        End If
                        ' Fax rows follow the same cap of two with their own counter, so one code
                        ' can show up to two telephone and two fax numbers at once.
                        If mySqldr.Item("Arphonetype") = "4" Then
                            mCountArfax13 = mCountArfax13 + 1
                            If mCountArfax13 < 3 Then
                                mArfax13 = mArfax13 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArfax13 = mArfax13 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                            End If

                        End If

                    Loop
                    ' Closing the reader frees the connection for the next row's query, and the
                    ' parameter clear that follows leaves myCmd empty for its next user.
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' Every entry was added with a leading comma, so Mid from position 2 drops the
                    ' first one: ",021234567-12,029876543" becomes "021234567-12,029876543". A
                    ' code with no phone rows gets an empty string instead.
                    If (mArtel13.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Artel") = Mid(mArtel13, 2, mArtel13.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Artel") = ""
                    End If

                    If (mArfax13.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = Mid(mArfax13, 2, mArfax13.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = ""
                    End If


                Next


                ' Template file names are fixed per option and are joined to the folder in
                ' myReportPath with a backslash.
                mReportName = myReportPath & "\Rep_basiccodebyarcode.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                ' Every branch follows the same order: set the script language, Load, Compile,
                ' then assign variables, RegData, and finally Show or Design. The variable
                ' assignments come after Compile, so new variables belong after it as well.
                RPT.Load(mReportName)
                RPT.Compile()

                ' Showcondition is a one-line summary of the filters printed on the report, built
                ' from the label captions and the raw control text, so empty boxes appear as a
                ' caption followed by nothing.
                RPT("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbArgroupcode.Text & ": " & ComboArgroupcode.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel

                RPT("Printname") = myUserName

                ' RegData hands over the DataSet with the rewritten phone columns, so it must
                ' follow the phone loop for the report to see the final values.
                RPT.RegData(DS)
                ' "P" opens the preview; any other value opens the designer with the same data and
                ' variables already attached.
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '---------------------------------------------------------------------------------------------------------
            If RadioButton2.Checked = True Then '2
                ' This birthday option repeats the phone enrichment of the code list, but its
                ' query always starts with a WHERE on the birthday month, so every later condition
                ' begins with And.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select Arcode.*,Arname As Artel,Arname As Arfax From Arcode "

                ' The first two characters of ComboMonth pick the month, and the LIKE pattern
                ' matches any birthday text that holds that month between slashes: month "05"
                ' gives "%/05/%", which matches "12/05/1990". The pattern itself is passed as a
                ' parameter.
                mSql = mSql & " Where Arbirthday Like " & AddParam(mSelCmd, "%/" & Mid(ComboMonth.Text, 1, 2) & "/%") & " "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Arcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Arcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Arcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                ' Unlike the code-list option, the group filter here always joins with And because
                ' the birthday condition has already opened the WHERE clause.
                If ComboArgroupcode.SelectedIndex <> 0 Then
                    mSql = mSql & " And Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                End If
                mSql = mSql & " Order By Arcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select


                ' A fresh DataSet again keeps this option's "Arcode" table separate from any
                ' earlier fill in the same call.
                DS = New DataSet
                myAdapter.Fill(DS, "Arcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Arcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' This is the same Arphone lookup as in the code-list option, writing joined
                ' numbers into the Artel and Arfax placeholder columns with the cap of two per
                ' kind.
                For I = 0 To DS.Tables("Arcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Arphone Where Arcode=" & AddParam(myCmd, DS.Tables("Arcode").Rows(I).Item("Arcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mArfax8 = ""
                    mArtel8 = ""
                    mCountArtel8 = 0
                    mCountArfax8 = 0

                    Do While mySqldr.Read

                        If mySqldr.Item("Arphonetype") <> "4" Then
                            mCountArtel8 = mCountArtel8 + 1
                            If mCountArtel8 < 3 Then
                                mArtel8 = mArtel8 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArtel8 = mArtel8 & ("-" & mySqldr.Item("Arphoneext"))
                                End If

                            End If
                        End If
                        If mySqldr.Item("Arphonetype") = "4" Then
                            mCountArfax8 = mCountArfax8 + 1
                            If mCountArfax8 < 3 Then
                                mArfax8 = mArfax8 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArfax8 = mArfax8 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' The leading comma is stripped as before; a code without phone rows ends with
                    ' empty Artel and Arfax.
                    If (mArtel8.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Artel") = Mid(mArtel8, 2, mArtel8.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Artel") = ""
                    End If

                    If (mArfax8.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = Mid(mArfax8, 2, mArfax8.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = ""
                    End If


                Next

                ' For the birthday template, the summary below adds the month label and selection
                ' to the code and group filters.
                mReportName = myReportPath & "\Rep_basiccodebyarbirthday.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                RPT("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbArgroupcode.Text & ": " & ComboArgroupcode.Text & " " & LbMonth.Text & ": " & ComboMonth.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel

                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '---------------------------------------------------------------------------------------------------------
            If RadioButton3.Checked = True Then '3
                ' This member option reads View_armember directly and runs no per-row phone query,
                ' so the view's columns go straight to the template.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select * From View_armember "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Arcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                If ComboArgroupcode.SelectedIndex <> 0 Then
                    If TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " Where Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    Else
                        mSql = mSql & " And Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    End If

                End If

                mSql = mSql & " Order By Arcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select
                DS = New DataSet
                ' The table is filled as "View_armember", so the empty check and the template's
                ' data source use that name rather than "Arcode".
                myAdapter.Fill(DS, "View_armember")

                If mChkprintdata = "P" Then
                    If DS.Tables("View_armember").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The Rep_basiccodebyarpoint template's header summary carries only the code and
                ' group filters.
                mReportName = myReportPath & "\Rep_basiccodebyarpoint.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()
                RPT("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbArgroupcode.Text & ": " & ComboArgroupcode.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel
                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '--------------------------------------------------------------------------------------------------------'
            If RadioButton4.Checked = True Then
                ' In the level option, the level condition always opens the WHERE clause, so the
                ' code and group filters below always join with And.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select  Arcode.*,Arname As Artel,Arname As Arfax  From Arcode "
                ' Only the first character of the ComboArlevel text is used as the level value, so
                ' an entry that starts with "2" filters on "2".
                mSql = mSql & " Where Arlevel=" & AddParam(mSelCmd, Mid(ComboArlevel.Text, 1, 1)) & " "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Arcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Arcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Arcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                If ComboArgroupcode.SelectedIndex <> 0 Then
                    mSql = mSql & " And Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                End If
                mSql = mSql & " Order By Arcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select
                DS = New DataSet
                myAdapter.Fill(DS, "Arcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Arcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                For I = 0 To DS.Tables("Arcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Arphone Where Arcode=" & AddParam(myCmd, DS.Tables("Arcode").Rows(I).Item("Arcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mArfax2 = ""
                    mArtel2 = ""
                    mCountArtel2 = 0
                    mCountArfax2 = 0

                    Do While mySqldr.Read

                        If mySqldr.Item("Arphonetype") <> "4" Then
                            mCountArtel2 = mCountArtel2 + 1
                            If mCountArtel2 < 3 Then
                                mArtel2 = mArtel2 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArtel2 = mArtel2 & ("-" & mySqldr.Item("Arphoneext"))
                                End If

                            End If
                        End If
                        If mySqldr.Item("Arphonetype") = "4" Then
                            mCountArfax2 = mCountArfax2 + 1
                            If mCountArfax2 < 3 Then
                                mArfax2 = mArfax2 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArfax2 = mArfax2 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    If (mArtel2.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Artel") = Mid(mArtel2, 2, mArtel2.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Artel") = ""
                    End If

                    If (mArfax2.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = Mid(mArfax2, 2, mArfax2.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = ""
                    End If


                Next

                mReportName = myReportPath & "\Rep_basiccodebyarlevel.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                ' The header shows the full ComboArlevel text, although the filter used only its
                ' first character.
                RPT("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbArgroupcode.Text & ": " & ComboArgroupcode.Text & " " & LbArlevel.Text & ": " & ComboArlevel.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel

                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If

            '===========================================================================================================

            If RadioButton5.Checked = True Then
                ' This option has the same query, filters and empty check as the RadioButton3
                ' member option and differs only in the template it loads.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select * From View_armember "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Arcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                If ComboArgroupcode.SelectedIndex <> 0 Then
                    If TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " Where Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    Else
                        mSql = mSql & " And Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    End If

                End If

                mSql = mSql & " Order By Arcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select
                DS = New DataSet
                myAdapter.Fill(DS, "View_armember")

                If mChkprintdata = "P" Then
                    If DS.Tables("View_armember").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' The membercard template receives the plain View_armember rows with the code and
                ' group summary.
                mReportName = myReportPath & "\Rep_basiccodebymembercard.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()
                RPT("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbArgroupcode.Text & ": " & ComboArgroupcode.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel
                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '===========================================================================================================
            If RadioButton6.Checked = True Then
                ' This option mirrors the Arcode code list on the Apcode table, using Aptel and
                ' Apfax as placeholder aliases of Apname, Apcode for the range and Apgroupcode for
                ' the group.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select Apcode.*, Apname As Aptel, Apname As Apfax From Apcode "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Apcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Apcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Apcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                ' The group filter reads ComboApgroupcode but follows the same first-entry and
                ' Where-or-And rules as the Arcode branches.
                If ComboApgroupcode.SelectedIndex <> 0 Then
                    If TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " Where Apgroupcode=" & AddParam(mSelCmd, GetApgroupcode()) & " "
                    Else
                        mSql = mSql & " And Apgroupcode=" & AddParam(mSelCmd, GetApgroupcode()) & " "
                    End If

                End If

                mSql = mSql & " Order By Apcode "
                mSelCmd.CommandText = mSql
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select
                DS = New DataSet
                myAdapter.Fill(DS, "Apcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Apcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' Phone numbers come from Apphone keyed by Apcode; the routing on type "4", the
                ' cap of two per kind and the extension handling match the Arphone loops.
                For I = 0 To DS.Tables("Apcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Apphone Where Apcode=" & AddParam(myCmd, DS.Tables("Apcode").Rows(I).Item("Apcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mApfax6 = ""
                    mAptel6 = ""
                    mCountAptel6 = 0
                    mCountApfax6 = 0

                    Do While mySqldr.Read

                        If mySqldr.Item("Apphonetype") <> "4" Then
                            mCountAptel6 = mCountAptel6 + 1
                            If mCountAptel6 < 3 Then
                                mAptel6 = mAptel6 & ("," + mySqldr.Item("Apphoneno"))
                                If mySqldr.Item("Apphoneext").Length <> 0 Then
                                    mAptel6 = mAptel6 & ("-" & mySqldr.Item("Apphoneext"))
                                End If

                            End If
                        End If
                        If mySqldr.Item("Apphonetype") = "4" Then
                            mCountApfax6 = mCountApfax6 + 1
                            If mCountApfax6 < 3 Then
                                mApfax6 = mApfax6 & ("," + mySqldr.Item("Apphoneno"))
                                If mySqldr.Item("Apphoneext").Length <> 0 Then
                                    mApfax6 = mApfax6 & ("-" & mySqldr.Item("Apphoneext"))
                                End If
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' As elsewhere, Mid removes the first comma, and a code without Apphone rows
                    ' gets empty Aptel and Apfax.
                    If (mAptel6.Length > 0) Then
                        DS.Tables("Apcode").Rows(I).Item("Aptel") = Mid(mAptel6, 2, mAptel6.Length)
                    Else
                        DS.Tables("Apcode").Rows(I).Item("Aptel") = ""
                    End If

                    If (mApfax6.Length > 0) Then
                        DS.Tables("Apcode").Rows(I).Item("Apfax") = Mid(mApfax6, 2, mApfax6.Length)
                    Else
                        DS.Tables("Apcode").Rows(I).Item("Apfax") = ""
                    End If


                Next

                mReportName = myReportPath & "\Rep_basiccodebyapcode.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()
                ' The summary uses the LbApcodebegin and LbApcodeend captions instead of the
                ' shared begin and end labels, while the values still come from TxtMultibegin and
                ' TxtMultiend.
                RPT("Showcondition") = LbApcodebegin.Text & ": " & TxtMultibegin.Text & "  " & LbApcodeend.Text & ": " & TxtMultiend.Text & " " & LbApgroupcode.Text & ": " & ComboApgroupcode.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel
                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '===========================================================================================================
            If RadioButton7.Checked = True Then

                ' This Apcode birthday option has the same structure as the Arcode one: Apbirthday
                ' LIKE on the month first, then code and group filters joined with And.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select Apcode.*,Apname As Aptel, Apname As Apfax From Apcode "

                ' Month "11" gives the pattern "%/11/%"; the pattern is built from whatever the
                ' first two characters of ComboMonth are.
                mSql = mSql & " Where Apbirthday Like " & AddParam(mSelCmd, "%/" & Mid(ComboMonth.Text, 1, 2) & "/%") & " "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Apcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Apcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                If ComboApgroupcode.SelectedIndex <> 0 Then
                    mSql = mSql & " And Apgroupcode=" & AddParam(mSelCmd, GetApgroupcode()) & " "
                End If
                mSql = mSql & " Order By Apcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select


                DS = New DataSet
                myAdapter.Fill(DS, "Apcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Apcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' Apphone numbers are folded into Aptel and Apfax per row, exactly as in the
                ' Apcode code-list option.
                For I = 0 To DS.Tables("Apcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Apphone Where Apcode=" & AddParam(myCmd, DS.Tables("Apcode").Rows(I).Item("Apcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mApfax7 = ""
                    mAptel7 = ""
                    mCountAptel7 = 0
                    mCountApfax7 = 0

                    Do While mySqldr.Read

                        If mySqldr.Item("Apphonetype") <> "4" Then
                            mCountAptel7 = mCountAptel7 + 1
                            If mCountAptel7 < 3 Then
                                mAptel7 = mAptel7 & ("," + mySqldr.Item("Apphoneno"))
                                If mySqldr.Item("Apphoneext").Length <> 0 Then
                                    mAptel7 = mAptel7 & ("-" & mySqldr.Item("Apphoneext"))
                                End If

                            End If
                        End If
                        If mySqldr.Item("Apphonetype") = "4" Then
                            mCountApfax7 = mCountApfax7 + 1
                            If mCountApfax7 < 3 Then
                                mApfax7 = mApfax7 & ("," + mySqldr.Item("Apphoneno"))
                                If mySqldr.Item("Apphoneext").Length <> 0 Then
                                    mApfax7 = mApfax7 & ("-" & mySqldr.Item("Apphoneext"))
                                End If
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    If (mAptel7.Length > 0) Then
                        DS.Tables("Apcode").Rows(I).Item("Aptel") = Mid(mAptel7, 2, mAptel7.Length)
                    Else
                        DS.Tables("Apcode").Rows(I).Item("Aptel") = ""
                    End If

                    If (mApfax7.Length > 0) Then
                        DS.Tables("Apcode").Rows(I).Item("Apfax") = Mid(mApfax7, 2, mApfax7.Length)
                    Else
                        DS.Tables("Apcode").Rows(I).Item("Apfax") = ""
                    End If


                Next

                mReportName = myReportPath & "\Rep_basiccodebyapbirthday.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                ' The header adds the month label and selection to the Apcode range and group
                ' summary.
                RPT("Showcondition") = LbApcodebegin.Text & ": " & TxtMultibegin.Text & "  " & LbApcodeend.Text & ": " & TxtMultiend.Text & " " & LbApgroupcode.Text & ": " & ComboApgroupcode.Text & " " & LbMonth.Text & ": " & ComboMonth.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel

                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '------------------------------------------------------------------------------------------------------
            If RadioButton8.Checked = True Then
                ' In the Apcode level option, the level condition opens the WHERE clause, so the
                ' range and group filters always join with And.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select  Apcode.*,Apname As Aptel,Apname As Apfax  From Apcode "
                ' Only the first character of the ComboAplevel text is used as the level value.
                mSql = mSql & " Where Aplevel=" & AddParam(mSelCmd, Mid(ComboAplevel.Text, 1, 1)) & " "

                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Apcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Apcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Apcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                If ComboApgroupcode.SelectedIndex <> 0 Then
                    mSql = mSql & " And Apgroupcode=" & AddParam(mSelCmd, GetApgroupcode()) & " "
                End If
                mSql = mSql & " Order By Apcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select

                DS = New DataSet
                myAdapter.Fill(DS, "Apcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Apcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The Apphone enrichment here is identical to the other Apcode options.
                For I = 0 To DS.Tables("Apcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Apphone Where Apcode=" & AddParam(myCmd, DS.Tables("Apcode").Rows(I).Item("Apcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mApfax9 = ""
                    mAptel9 = ""
                    mCountAptel9 = 0
                    mCountApfax9 = 0

                    Do While mySqldr.Read

                        If mySqldr.Item("Apphonetype") <> "4" Then
                            mCountAptel9 = mCountAptel9 + 1
                            If mCountAptel9 < 3 Then
                                mAptel9 = mAptel9 & ("," + mySqldr.Item("Apphoneno"))
                                If mySqldr.Item("Apphoneext").Length <> 0 Then
                                    mAptel9 = mAptel9 & ("-" & mySqldr.Item("Apphoneext"))
                                End If

                            End If
                        End If
                        If mySqldr.Item("Apphonetype") = "4" Then
                            mCountApfax9 = mCountApfax9 + 1
                            If mCountApfax9 < 3 Then
                                mApfax9 = mApfax9 & ("," + mySqldr.Item("Apphoneno"))
                                If mySqldr.Item("Apphoneext").Length <> 0 Then
                                    mApfax9 = mApfax9 & ("-" & mySqldr.Item("Apphoneext"))
                                End If
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    If (mAptel9.Length > 0) Then
                        DS.Tables("Apcode").Rows(I).Item("Aptel") = Mid(mAptel9, 2, mAptel9.Length)
                    Else
                        DS.Tables("Apcode").Rows(I).Item("Aptel") = ""
                    End If

                    If (mApfax9.Length > 0) Then
                        DS.Tables("Apcode").Rows(I).Item("Apfax") = Mid(mApfax9, 2, mApfax9.Length)
                    Else
                        DS.Tables("Apcode").Rows(I).Item("Apfax") = ""
                    End If


                Next

                mReportName = myReportPath & "\Rep_basiccodebyaplevel.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                ' The summary ends with the level caption and the full ComboAplevel text.
                RPT("Showcondition") = LbApcodebegin.Text & ": " & TxtMultibegin.Text & "  " & LbApcodeend.Text & ": " & TxtMultiend.Text & " " & LbApgroupcode.Text & ": " & ComboApgroupcode.Text & " " & LbAplevel.Text & ": " & ComboAplevel.Text

                RPT("Companyname") = myCompanyName
                RPT("Companytel") = myCompanyTel

                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If

            '==========================================================================================================
            If RadioButton9.Checked = True Then
                ' This direct-mail option uses the same Arcode filters as the code list, but its
                ' phone loop keeps only one number per code and its template depends on the paper
                ' size.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select Arcode.*,Arname As Artel,Arname As Arfax From Arcode "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " Where Arcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " Where Arcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                If ComboArgroupcode.SelectedIndex <> 0 Then
                    If TxtMultibegin.Text = "" And TxtMultiend.Text = "" Then
                        mSql = mSql & " Where Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    Else
                        mSql = mSql & " And Argroupcode=" & AddParam(mSelCmd, GetArgroupcode()) & " "
                    End If

                End If

                mSql = mSql & " Order By Arcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select
                DS = New DataSet
                myAdapter.Fill(DS, "Arcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Arcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                For I = 0 To DS.Tables("Arcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Arphone Where Arcode=" & AddParam(myCmd, DS.Tables("Arcode").Rows(I).Item("Arcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mArfax9 = ""
                    mArtel9 = ""
                    mCountArtel9 = 0
                    mCountArfax9 = 0

                    ' The Exit Do statements end the loop at the first row that is appended, so
                    ' only one number is collected per code. If the first Arphone row is a
                    ' telephone, Artel gets it and Arfax stays empty even when fax rows follow,
                    ' and the reverse holds when a fax row comes first.
                    Do While mySqldr.Read

                        If mySqldr.Item("Arphonetype") <> "4" Then
                            mCountArtel9 = mCountArtel9 + 1
                            If mCountArtel9 < 3 Then
                                mArtel9 = mArtel9 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArtel9 = mArtel9 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                                ' Rows of type "1" with 021234567 followed by type "4" with
                                ' 029876543 give Artel "021234567" and Arfax "".
                                Exit Do
                            End If
                        End If
                        If mySqldr.Item("Arphonetype") = "4" Then
                            mCountArfax9 = mCountArfax9 + 1
                            If mCountArfax9 < 3 Then
                                mArfax9 = mArfax9 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArfax9 = mArfax9 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                                Exit Do
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()


                    If (mArtel9.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Artel") = Mid(mArtel9, 2, mArtel9.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Artel") = ""
                    End If

                    If (mArfax9.Length > 0) Then
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = Mid(mArfax9, 2, mArfax9.Length)
                    Else
                        DS.Tables("Arcode").Rows(I).Item("Arfax") = ""
                    End If

                Next

                ' The first paper-size entry loads the standard direct-mail template, and any
                ' other index, including -1, loads the large one.
                If ComboPapersize.SelectedIndex = 0 Then
                    mReportName = myReportPath & "\Rep_basiccodebydirectmail.mrt"
                Else
                    mReportName = myReportPath & "\Rep_basiccodebydirectmaillarge.mrt"
                End If

                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()
                RPT("Showcondition") = LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbArgroupcode.Text & ": " & ComboArgroupcode.Text & " " & LbPapersize.Text & ": " & ComboPapersize.Text

                ' The direct-mail option and the options after it also pass the company address
                ' lines, web and mail fields as variables, which the earlier templates do not
                ' receive.
                RPT("Companyname") = myCompanyName
                RPT("Companyaddr1") = myCompanyAddr1
                RPT("Companyaddr2") = myCompanyAddr2
                RPT("Companytel") = myCompanyTel
                RPT("Companyweb") = myCompanyWeb
                RPT("Companymail") = myCompanyMail

                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '=========================================================================================================
            If RadioButton10.Checked = True Then
                ' For the year-range option, CInt throws on an empty or non-numeric year box, and
                ' the Catch block reports it before any query runs.
                mYear1 = CInt(TxtYear.Text)
                mYear2 = CInt(TxtYearend.Text)

                ' Years above 2500 are lowered by 543 before use, so 2567 becomes 2024; years of
                ' 2500 or less are used as entered.
                If mYear1 > 2500 Then mYear1 = mYear1 - 543
                If mYear2 > 2500 Then mYear2 = mYear2 - 543

                ' The date is built as day/month/year text and converted to Date implicitly, so
                ' the conversion follows the current culture's date order. With ComboMonth
                ' starting "03" and year 2024 the text is "01/03/2024".
                BeginDate = "01" & "/" & Mid(ComboMonth.Text, 1, 2) & "/" & mYear1
                ' DaysInMonth gives the last day of the end month, so month "02" of 2024 gives 29
                ' and the EndDate text "29/02/2024"; a month outside 1 to 12 makes it throw.
                mDay2 = DateTime.DaysInMonth(mYear2, CInt(Mid(ComboMonthend.Text, 1, 2)))
                EndDate = CStr(mDay2) & "/" & Mid(ComboMonthend.Text, 1, 2) & "/" & mYear2


                ' The query returns one row per code, with Salehead.Totalall summed as Totalmoney;
                ' Docno and Days are copies of Arcode that only reserve columns for the loop below
                ' to fill.
                mSql = "Select Arcode.Arcode,Arcode.Artitle,Arcode.Arname, Sum(Salehead.Totalall) As Totalmoney, "
                mSql = mSql & " Arcode.Arcode As Docno, Arcode.Arcode As Days  "
                ' Because the WHERE clause also filters on Salehead columns, only codes with at
                ' least one Salehead row that has Salestatus 'X' within the range appear, and
                ' Totalmoney sums only those rows.
                mSql = mSql & " From Arcode LEFT JOIN Salehead ON Arcode.Arcode = Salehead.Arcode "

                ' The range bounds come from SeekDate and are written into the SQL text itself, so
                ' this branch attaches no parameters to its main query.
                mSql = mSql & " Where Days Between " & SeekDate(BeginDate) & " And " & SeekDate(EndDate) & " "
                mSql = mSql & " And Salehead.Salestatus ='X' "
                mSql = mSql & " Group By Arcode.Arcode,Arcode.Artitle,Arcode.Arname "
                mSql = mSql & " Order By Arcode.Arcode "

                ' Commands are built directly from mSql and myConn instead of through mSelCmd,
                ' since there are no parameters to carry.
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                DS = New DataSet
                myAdapter.Fill(DS, "Arcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("Arcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If


                ' For each code, its Salehead rows are read newest first by Days, and the first
                ' row supplies the Docno and Days shown on the report.
                For I = 0 To DS.Tables("Arcode").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Salehead Where Arcode=" & AddParam(myCmd, DS.Tables("Arcode").Rows(I).Item("Arcode")) & " "
                    ' This lookup has no date or status condition, so the first row is the code's
                    ' latest Salehead row overall, not only within the range.
                    mSql = mSql & " Order by Days  DESC "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With
                    ' Read is called only once; HasRows is true whenever the query returned
                    ' anything, so the values copied come from that first, latest row.
                    mySqldr.Read()

                    ' A code without Salehead rows would keep the Arcode copies in Docno and Days;
                    ' since the main query only returns codes with matching Salehead rows, this
                    ' test is normally true.
                    If mySqldr.HasRows = True Then
                        DS.Tables("Arcode").Rows(I).Item("Docno") = mySqldr.Item("Docno")
                        DS.Tables("Arcode").Rows(I).Item("Days") = mySqldr.Item("Days")
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()
                Next

                mReportName = myReportPath & "\Rep_basiccodebyconfcus.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                ' The summary shows the month text and the year exactly as typed, not the shifted
                ' year used for the dates.
                RPT("Showcondition") = LbMonthbegin.Text & ": " & ComboMonth.Text & "/ " & TxtYear.Text & "  " & LbMonthend.Text & ": " & ComboMonthend.Text & "/ " & TxtYearend.Text

                RPT("Companyname") = myCompanyName
                RPT("Companyaddr1") = myCompanyAddr1
                RPT("Companyaddr2") = myCompanyAddr2
                RPT("Companytel") = myCompanyTel
                RPT("Companyweb") = myCompanyWeb
                RPT("Companymail") = myCompanyMail

                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If

            '===========================================================================================================

            If RadioButton11.Checked = True Then
                ' This member-expiry option converts and shifts the year box as in the year-range
                ' option; only mYear1 is needed.
                mYear1 = CInt(TxtYear.Text)
                If mYear1 > 2500 Then mYear1 = mYear1 - 543

                mSql = "Select View_armember.*, View_armember.Arcode As Artel,View_armember.Arcode As Arfax "
                mSql = mSql & " From View_armember "
                ' The month's first two characters and the shifted year are written directly into
                ' the SQL and compared with Month() and Year() of Memberendday; "06" with 2567
                ' gives Month(Memberendday)= 06 And Year(Memberendday)= 2024.
                mSql = mSql & " Where Month(Memberendday)= " & Mid(ComboMonth.Text, 1, 2) & " "
                mSql = mSql & " And Year(Memberendday)= " & mYear1 & " "
                ' Only rows with Armember 'Y' are listed, and Artel and Arfax are created as
                ' copies of Arcode to reserve columns for the phone loop.
                mSql = mSql & " And Armember='Y' "
                mSql = mSql & " Order By Arcode "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select

                DS = New DataSet
                myAdapter.Fill(DS, "View_armember")

                If mChkprintdata = "P" Then
                    If DS.Tables("View_armember").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                ' The phone lookup writes into the View_armember table; as in the direct-mail
                ' option, Exit Do keeps only the first appended number per code.
                For I = 0 To DS.Tables("View_armember").Rows.Count - 1
                    myCmd.Parameters.Clear()
                    mSql = "Select * From Arphone Where Arcode=" & AddParam(myCmd, DS.Tables("View_armember").Rows(I).Item("Arcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        mySqldr = .ExecuteReader()
                    End With

                    mArfax11 = ""
                    mArtel11 = ""
                    mCountArtel11 = 0
                    mCountArfax11 = 0

                    Do While mySqldr.Read

                        If mySqldr.Item("Arphonetype") <> "4" Then
                            mCountArtel11 = mCountArtel11 + 1
                            If mCountArtel11 < 3 Then
                                mArtel11 = mArtel11 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArtel11 = mArtel11 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                                Exit Do
                            End If
                        End If
                        If mySqldr.Item("Arphonetype") = "4" Then
                            mCountArfax11 = mCountArfax11 + 1
                            If mCountArfax11 < 3 Then
                                mArfax11 = mArfax11 & ("," + mySqldr.Item("Arphoneno"))
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mArfax11 = mArfax11 & ("-" & mySqldr.Item("Arphoneext"))
                                End If
                                Exit Do
                            End If

                        End If

                    Loop
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    If (mArtel11.Length > 0) Then
                        DS.Tables("View_armember").Rows(I).Item("Artel") = Mid(mArtel11, 2, mArtel11.Length)
                    Else
                        DS.Tables("View_armember").Rows(I).Item("Artel") = ""
                    End If

                    If (mArfax11.Length > 0) Then
                        DS.Tables("View_armember").Rows(I).Item("Arfax") = Mid(mArfax11, 2, mArfax11.Length)
                    Else
                        DS.Tables("View_armember").Rows(I).Item("Arfax") = ""
                    End If

                Next

                mReportName = myReportPath & "\Rep_basiccodebymemberexp.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                ' The header summary holds only the expiry month and the year as typed.
                RPT("Showcondition") = LbMonthexp.Text & ": " & ComboMonth.Text & "/ " & TxtYear.Text

                RPT("Companyname") = myCompanyName
                RPT("Companyaddr1") = myCompanyAddr1
                RPT("Companyaddr2") = myCompanyAddr2
                RPT("Companytel") = myCompanyTel
                RPT("Companyweb") = myCompanyWeb
                RPT("Companymail") = myCompanyMail
                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If

            '================================================================================================================================
            If RadioButton12.Checked = True Then

                ' This stock option reads View_stcode and runs no phone enrichment.
                mSelCmd = myConn.CreateCommand()
                mSql = "Select * From View_stcode "
                ' Stcode<>'' leaves out empty codes and opens the WHERE clause, so each later
                ' filter can start with And.
                mSql = mSql & " Where  Stcode<>'' "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Stcode Between " & AddParam(mSelCmd, TxtMultibegin.Text) & " And " & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                    mSql = mSql & " And Stcode =" & AddParam(mSelCmd, TxtMultiend.Text) & " "
                ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                    mSql = mSql & " And Stcode=" & AddParam(mSelCmd, TxtMultibegin.Text) & " "
                End If

                ' Here the group filter needs a SelectedIndex above 0, so both the first entry and
                ' no selection skip it.
                If ComboStgroupcode.SelectedIndex > 0 Then
                    mSql = mSql & " And Stgroupcode= " & AddParam(mSelCmd, GetStgroupcode()) & " "
                End If

                ' Val reads the leading number in ComboStcount, so "12 ..." gives 12 and empty or
                ' non-numeric text gives 0, which is then compared with Stitem directly in the SQL
                ' text.
                mSql = mSql & " And Stitem= " & Val(ComboStcount.Text) & " "
                mSql = mSql & " Order By Stcode "
                mSelCmd.CommandText = mSql

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = mSelCmd
                End Select

                DS = New DataSet
                myAdapter.Fill(DS, "View_stcode")

                If mChkprintdata = "P" Then
                    If DS.Tables("View_stcode").Rows.Count = 0 Then
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        myConn.Close()
                        Exit Sub
                    End If
                End If

                mReportName = myReportPath & "\Rep_basiccodebystcode.mrt"
                RPT.ScriptLanguage = StiReportLanguageType.Vb
                RPT.Load(mReportName)
                RPT.Compile()

                ' The summary starts with the LbStcode caption for the begin value and ends with
                ' the count label and the ComboStcount text.
                RPT("Showcondition") = LbStcode.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text & " " & LbStgroupcode.Text & ": " & ComboStgroupcode.Text & " " & LbStcount.Text & ": " & ComboStcount.Text

                RPT("Companyname") = myCompanyName
                RPT("Companyaddr1") = myCompanyAddr1
                RPT("Companyaddr2") = myCompanyAddr2
                RPT("Companytel") = myCompanyTel
                RPT("Companyweb") = myCompanyWeb
                RPT("Companymail") = myCompanyMail


                RPT("Printname") = myUserName

                RPT.RegData(DS)
                If mChkprintdata = "P" Then RPT.Show() Else RPT.Design()

            End If
            '===================================================================================================================
            myConn.Close()

        Catch ex As Exception
            ' An exception from any branch lands here and is shown with the mErrorMsg prefix; this
            ' includes conversion errors, connection or SQL failures and template problems.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally runs on every exit, including the Exit Sub taken on empty results, so the
            ' cursor and connection are always restored.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try



    End Sub

    ''' <summary>
    ''' Creates a parameter on the given command, stores the value in it and returns the marker to
    ''' splice into the SQL text at the point where the value belongs.
    ''' </summary>
    Private Function AddParam(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim p As IDbDataParameter = cmd.CreateParameter()
        ' Names are numbered from the current collection size: an empty command gives "@p0" and
        ' the next call gives "@p1". Clearing Parameters restarts the numbering, which the per-row
        ' loops rely on.
        p.ParameterName = "@p" & cmd.Parameters.Count
        p.Value = value
        cmd.Parameters.Add(p)
        ' OleDb uses positional "?" markers and ignores names, so values bind in the order they
        ' were added; the other providers match the returned "@pN" name in the text. Markers must
        ' therefore appear in the SQL in the same order as the AddParam calls.
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function


End Class
