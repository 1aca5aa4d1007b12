' Produces the presale reports of this form. PrintData first opens a connection whose provider is
' chosen by myDatabasetype. It then builds one SQL text for whichever of fourteen radio buttons is
' checked, fills a DataSet, and hands it to a Stimulsoft report template loaded from myReportPath.
' Mode "P" previews the report and any other mode opens the designer, each behind its own
' permission flag. Connection, adapter, command and reader are shared fields reused by every query
' in a call, so each reader is closed before the next command runs on the same connection.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a value into text for use inside a single-quoted SQL literal. Nothing and DBNull both
    ''' give an empty string, and each single quote is doubled. When myDatabasetype is 2 (the MySQL
    ''' connection branch), each backslash is doubled as well. For example AB'C becomes AB''C, and
    ''' A\B becomes A\\B only for type 2. The surrounding quotes are not added here; every caller
    ''' writes them around the result.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Dim mText As String = CStr(value).Replace("'", "''")
        ' MySQL string literals treat backslash as an escape character by default, so it is
        ' doubled only for that provider. The OleDb and SqlClient branches keep backslashes as
        ' typed.
        If myDatabasetype = 2 Then mText = mText.Replace("\", "\\")
        Return mText
    End Function

    ''' <summary>
    ''' Runs one report for mode mChkprintdata. "P" fills the data and previews it; any other value
    ''' fills the data and opens the designer on the same template. Permission is checked first,
    ''' then a fresh connection is opened and the block of the checked radio button builds and runs
    ''' its query. The Finally clause restores the cursor and closes the connection on every way out
    ''' of the Try, including the early Exit Sub paths taken when no rows are found.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim Sql As String = ""
        Dim MyDs As DataSet
        Dim StiRep As StiReport

        ' Only the exact string "P" counts as printing. Every other value, including an empty one,
        ' takes the design path and is governed by mCandesign. For both flags, only the value "N"
        ' blocks the call; any other flag value lets it continue.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            ' Design rights are checked apart from print rights, so a user can hold one without
            ' the other. The check happens before any connection is created, so a refused call
            ' touches no database.
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        '----------------------------------------------------------------
        Select Case myDatabasetype
            ' A new connection object of the provider matching myDatabasetype is created on each
            ' call: 0 gives OleDb, 1 gives SqlClient, 2 gives MySQL. For any other value no case
            ' matches, and myConn keeps whatever object it already held, which the code below then
            ' reopens with myStrConn.
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        ' One report instance serves whichever block runs. Each block sets the script language and
        ' loads its own .mrt into it before compiling, so nothing from a previous call is reused.
        StiRep = New StiReport
        Try
            ' The wait cursor is reset in Finally and also just before each no-data message, so
            ' the message box appears with the normal cursor.
            Cursor.Current = Cursors.WaitCursor
            With (myConn)
                ' A connection created just above starts closed, so this test only matters when
                ' the Select left an earlier connection in place. ConnectionString can only be
                ' changed on a closed connection, which is why Close comes before the assignment.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' ii is the row index used by the lookup loops of the person, user and stock-group
            ' reports.
            Dim ii As Integer

            '************************************************************
            If RadioButton1.Checked = True Then  '(By Days)
                ' By-day header report. It selects all Presalehead columns for documents dated
                ' within the two pickers that have the chosen status code and the current branch,
                ' ordered by date and then document number.
                Sql = "Select * From Presalehead "
                ' SeekDate's result is inserted without surrounding quotes, so it must already
                ' form a complete date literal for the active database. Between is inclusive, so
                ' documents on both the begin day and the end day are listed.
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Mid(...,1,1) keeps only the first character of the status combo text, so the
                ' combo items must begin with the status code; text starting with 1 filters
                ' Presalestatus='1'. myBranchNo limits every report in this method to the current
                ' branch.
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                ' The adapter and command must be of the same provider as myConn, so the three-way
                ' switch used for the connection is repeated in every block. Case numbers here
                ' must stay in step with the ones above.
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                ' Fill names the resulting table Presalehead. The template's data source and the
                ' empty check below both look the table up by that name, so renaming it needs
                ' matching changes in the .mrt.
                myAdapter.Fill(MyDs, "Presalehead")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    ' The no-data stop applies only when printing. In design mode an empty table
                    ' is still registered, so the designer opens with the column layout even when
                    ' no document matches. Exit Sub inside the Try still runs Finally.
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' mRepsize holds the template path, built from myReportPath plus the file name of
                ' this block's layout. Each block picks a different .mrt, so layouts can be
                ' changed without touching this code as long as the data names stay the same.
                mRepsize = myReportPath & "\Rep_presalebyday.mrt"
                ' The script language is set before Load and Compile so the template's expressions
                ' are compiled as VB. Report variables are assigned only after Compile, through
                ' the report's indexer; every block keeps this Load, Compile, assign order.
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' Showcondition is the filter summary printed on the report: each label's caption
                ' followed by its value. .Date drops the time of day, and VB's string form of a
                ' midnight Date shows only the date part.
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                '-----
                StiRep("Companyname") = myCompanyName
                ' Companyname, Companytel and Printname come from shared settings and are set the
                ' same way in every block, so the templates can place them in a common header.
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    ' Show renders and opens the preview. Design opens the designer on this
                    ' template with the DataSet registered, which matches the permission check
                    ' made at the top for the non-"P" mode.
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '********************************************************************
            If RadioButton2.Checked = True Then  '(By Arcode)
                ' By-customer-code header report. It uses the same date, status and branch filters
                ' as the by-day report, plus an optional Arcode filter built from the two shared
                ' range text boxes.
                Sql = "Select * From Presalehead "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The code filter has four cases. Both boxes filled gives an inclusive Between
                ' range, e.g. A001 to A050. Only one box filled gives an exact match on that
                ' value. Both boxes empty add no code filter, so every code in the date range is
                ' listed.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    ' Between on text compares by the database's collation, so the range is
                    ' alphabetical, not numeric: 'A10' sorts between 'A1' and 'A2'.
                    Sql &= " And Arcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        Sql &= " And Arcode ='" & SqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        Sql &= " And Arcode='" & SqlText(TxtMultibegin.Text) & "' "
                    End If
                End If
                ' Status and branch are appended after the optional code filter, so the And chain
                ' stays valid whichever of the four code cases was taken.
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                '-------------------------------------------------------------
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                ' Every block creates its own DataSet, so no table from another report or an
                ' earlier call is carried into this one.
                MyDs = New DataSet

                myAdapter.Fill(MyDs, "Presalehead")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the by-customer-code layout; it receives the same Presalehead table
                ' name as the by-day report.
                mRepsize = myReportPath & "\Rep_presalebyarcode.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The range boxes are shown exactly as typed, including when empty, so the printed
                ' condition mirrors whichever of the four filter cases was applied.
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                '-----
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '******************************************************************************
            If RadioButton3.Checked = True Then  '(By Taxtype)
                ' By-tax-type header report. Besides the date, status and branch filters, it
                ' restricts Taxtype to the code taken from the tax-type combo.
                Sql = "Select * From Presalehead "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' As with the status, only the first character of the tax-type combo text is used,
                ' so each combo item must begin with its one-character code.
                Sql &= " And Taxtype ='" & Mid(ComboTaxtype.Text, 1, 1) & "' "
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                myAdapter.Fill(MyDs, "Presalehead")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the by-tax-type layout.
                mRepsize = myReportPath & "\Rep_presalebytaxtype.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                ' Compile again comes before the variables. The condition below shows the full
                ' tax-type combo text, not just the first character used in the filter.
                StiRep.Compile()
                '-----
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbTaxtype.Text & ": " & ComboTaxtype.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '******************************************************************************
            If RadioButton4.Checked = True Then  '(By Saletype)
                ' By-sale-type header report, built the same way as the tax-type report but
                ' filtering on Saletype.
                Sql = "Select * From Presalehead "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The first character of the sale-type combo text becomes the Saletype code; for
                ' example, text beginning with 2 filters Saletype='2'.
                Sql &= " And Saletype ='" & Mid(ComboSaletype.Text, 1, 1) & "' "
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                myAdapter.Fill(MyDs, "Presalehead")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the by-sale-type layout.
                mRepsize = myReportPath & "\Rep_presalebysaletype.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                ' The sale-type condition printed below also uses the full combo text, the same
                ' pattern as the tax-type block.
                StiRep.Compile()
                '-----
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbSaletype.Text & ": " & ComboSaletype.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '******************************************************************************
            If RadioButton5.Checked = True Then  '(By Personcode)
                ' Arname is selected a second time under the alias Personname only so that the
                ' filled table has a Personname column. The loop below overwrites that column in
                ' every row with the name found in the Personcode table.
                Sql = "Select Presalehead.*,Presalehead.Arname As Personname From Presalehead "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The Personcode filter follows the same four cases as the customer-code filter:
                ' range, single begin, single end, or no filter when both boxes are empty.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    Sql &= " And Personcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        Sql &= " And Personcode='" & SqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        Sql &= " And Personcode='" & SqlText(TxtMultibegin.Text) & "' "
                    End If
                End If
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                myAdapter.Fill(MyDs, "Presalehead")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                For ii = 0 To MyDs.Tables("Presalehead").Rows.Count - 1           '******* 4 Personcode ********
                    ' The row's person code goes through SqlText, which maps DBNull to an empty
                    ' string, so a row with no code queries for the empty code.
                    Sql = "Select * From Personcode Where Personcode='" & SqlText(MyDs.Tables("Presalehead").Rows(ii).Item("Personcode")) & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        ' myCmd is shared with the other queries in this method, so its text, type
                        ' and connection are set again before every use.
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row, and HasRows then tells whether the code
                    ' matched. Only the first matching row's Personname is copied into the DataSet
                    ' row.
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        MyDs.Tables("Presalehead").Rows(ii).Item("Personname") = mySqldr.Item("Personname")
                    Else
                        ' When no Personcode row matches, the name is set to an empty string, so
                        ' the Arname value copied by the alias never reaches the report.
                        MyDs.Tables("Presalehead").Rows(ii).Item("Personname") = ""
                    End If
                    mySqldr.Close()
                Next
                '-------------------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the by-person layout; it reads Personname from the Presalehead
                ' table filled and enriched above.
                mRepsize = myReportPath & "\Rep_presalebypersoncode.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                '-----
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbPersonbegin.Text & ": " & TxtMultibegin.Text & "  " & LbPersonend.Text & ": " & TxtMultiend.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '******************************************************************************
            If RadioButton6.Checked = True Then  '(By Usercode)
                ' By-user header report. Arname is aliased as Username to create that column, and
                ' the lookup loop below replaces each value with the name from the Usercode table.
                Sql = "Select Presalehead.*,Presalehead.Arname As Username From Presalehead "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' The Usercode filter uses the same four range cases as the customer and person
                ' filters.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    Sql &= " And Usercode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        Sql &= " And Usercode='" & SqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        Sql &= " And Usercode='" & SqlText(TxtMultibegin.Text) & "' "
                    End If
                End If
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                myAdapter.Fill(MyDs, "Presalehead")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                For ii = 0 To MyDs.Tables("Presalehead").Rows.Count - 1           '******* 4 Usercode ********
                    ' One Usercode lookup per header row, with the row's code escaped by SqlText
                    ' before it is quoted. A DBNull code becomes the empty string.
                    Sql = "Select * From Usercode Where Usercode='" & SqlText(MyDs.Tables("Presalehead").Rows(ii).Item("Usercode")) & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        ' A matching Usercode row supplies Username; otherwise the column is set
                        ' to an empty string below.
                        MyDs.Tables("Presalehead").Rows(ii).Item("Username") = mySqldr.Item("Username")
                    Else
                        MyDs.Tables("Presalehead").Rows(ii).Item("Username") = ""
                    End If
                    mySqldr.Close()
                Next
                '-------------------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the by-user layout.
                mRepsize = myReportPath & "\Rep_presalebyusercode.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                '-----
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbUserbegin.Text & ": " & TxtMultibegin.Text & "  " & LbUserend.Text & ": " & TxtMultiend.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If

            '**********************************************************************
            If RadioButton7.Checked = True Then  '(DetailByDays)
                ' Detail-by-day report. It reads from View_presale instead of Presalehead, with
                ' the same date, status and branch filters and the same ordering as the by-day
                ' header report.
                Sql = "Select * From View_presale "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                ' The table is named View_presale here, unlike the header reports, so the detail
                ' templates must use that data source name.
                myAdapter.Fill(MyDs, "View_presale")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("View_presale").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the detail-by-day layout.
                mRepsize = myReportPath & "\Rep_presaledetailbyday.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The detail-by-day condition shows only the two dates, because no code filter
                ' applies to this report.
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date
                '-----
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '***************************************************************************
            If RadioButton8.Checked = True Then  '(DetailByArcode)
                ' Detail-by-customer-code report: View_presale rows filtered by date, status,
                ' branch and the optional Arcode range.
                Sql = "Select * From View_presale "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Same four Arcode cases as in the header report by customer code; both boxes
                ' empty list every customer in the date range.
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    Sql &= " And Arcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        Sql &= " And Arcode ='" & SqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        Sql &= " And Arcode='" & SqlText(TxtMultibegin.Text) & "' "
                    End If
                End If
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                Sql &= " Order By Days,Docno "
                '-------------------------------------------------------------
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                ' Filled under the View_presale name for the detail-by-customer template.
                myAdapter.Fill(MyDs, "View_presale")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("View_presale").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the detail-by-customer-code layout.
                mRepsize = myReportPath & "\Rep_presaledetailbyarcode.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The printed condition includes both range boxes as typed, whichever filter case
                ' applied.
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbMultibegin.Text & ": " & TxtMultibegin.Text & "  " & LbMultiend.Text & ": " & TxtMultiend.Text
                '-----
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '********************************************************************************
            If RadioButton9.Checked = True Then  '(DetailByStgroup)
                ' Stock-group summary. View_presale rows are grouped per Stcode, Stdes, Usecount
                ' and Stgroupcode, and Quan, Price, Sumprice, Reduceitemmoney and Amount are
                ' summed under plural aliases. Stdes is selected again as Stgroupdes only to
                ' create that column, which the lookup loop later overwrites.
                Sql = "Select Stcode, Stdes, Usecount, Stgroupcode, Sum(Quan) As Quans, Sum(Price) As Prices,"
                Sql &= " Sum(Sumprice) As Sumprices, Sum(Reduceitemmoney) As Reduceitemmoneys, Sum(Amount) As Amounts, "
                Sql &= " Stdes As Stgroupdes  From View_presale "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                ' Index 0 of the group combo means no group filter. Any other index filters on the
                ' code returned by GetStgroupcode, which is placed between quotes exactly as
                ' returned.
                If ComboStgroupcode.SelectedIndex <> 0 Then
                    Sql &= " And Stgroupcode ='" & GetStgroupcode() & "' "
                End If
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                ' Every non-aggregated column of the select list appears in Group By, as the SQL
                ' grammar of these databases requires, so adding a plain column to the select
                ' means adding it here too. Stgroupdes is an alias of the grouped Stdes and needs
                ' no entry of its own.
                Sql &= " Group By Stcode, Stdes, Usecount, Stgroupcode  Order by Stcode "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                ' Grouped rows still go into a table named View_presale, which is the name the
                ' group template and the lookup loop below expect.
                myAdapter.Fill(MyDs, "View_presale")
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("View_presale").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                For ii = 0 To MyDs.Tables("View_presale").Rows.Count - 1           '******* 4 Stgroupcode ********
                    ' The group code is read from the grouped result and escaped with SqlText;
                    ' each iteration closes its reader before the next one.
                    Sql = "Select * From Stgroupcode Where Stgroupcode='" & SqlText(MyDs.Tables("View_presale").Rows(ii).Item("Stgroupcode")) & "'  "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        MyDs.Tables("View_presale").Rows(ii).Item("Stgroupdes") = mySqldr.Item("Stgroupdes")
                    Else
                        MyDs.Tables("View_presale").Rows(ii).Item("Stgroupdes") = ""
                    End If
                    mySqldr.Close()
                Next
                '-------------------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the stock-group detail layout.
                mRepsize = myReportPath & "\Rep_presaledetailbystgroupcode.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                '-----
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbStgroupcode.Text & ": " & ComboStgroupcode.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '********************************************************************************
            If RadioButton10.Checked = True Then  '(DetailByStcode)
                ' Detail-by-stock-code summary. It groups per document and item (Days, Docno,
                ' customer columns, Stcode, Stdes, Usecount) and sums the same five amounts.
                ' Stgroupdes stays a copy of Stdes here, because this block has no group lookup.
                Sql = "Select Days, Docno, Arcode, Artitle, Arname, Stcode, Stdes, Usecount,  Sum(Quan) As Quans, Sum(Price) As Prices,"
                Sql &= " Sum(Sumprice) As Sumprices, Sum(Reduceitemmoney) As Reduceitemmoneys, Sum(Amount) As Amounts, "
                Sql &= " Stdes As Stgroupdes From View_presale "
                Sql &= " Where Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
                If TxtMultibegin.Text <> "" And TxtMultiend.Text <> "" Then
                    ' Stcode filter with the same four range cases as the other code filters.
                    Sql &= " And Stcode Between '" & SqlText(TxtMultibegin.Text) & "' And '" & SqlText(TxtMultiend.Text) & "' "
                Else
                    If TxtMultibegin.Text = "" And TxtMultiend.Text <> "" Then
                        Sql &= " And Stcode ='" & SqlText(TxtMultiend.Text) & "' "
                    ElseIf TxtMultibegin.Text <> "" And TxtMultiend.Text = "" Then
                        Sql &= " And Stcode='" & SqlText(TxtMultibegin.Text) & "' "
                    End If
                End If
                Sql &= " And Presalestatus ='" & Mid(ComboPresalestatus.Text, 1, 1) & "' And BranchNo='" & myBranchNo & "' "
                ' Ordering is by Stcode only, so the query does not fix the order of documents
                ' that share the same stock code.
                Sql &= " Group By Days, Docno, Arcode, Artitle, Arname, Stcode, Stdes, Usecount  Order by Stcode "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select

                MyDs = New DataSet

                ' Filled under the View_presale name for the stock-code template.
                myAdapter.Fill(MyDs, "View_presale")    '--> Mydataset
                '-------------------------------------------------------
                If mChkprintdata = "P" Then
                    If MyDs.Tables("View_presale").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the detail-by-stock-code layout.
                mRepsize = myReportPath & "\Rep_presaledetailbystcode.mrt"
                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The condition uses the stock-code range captions with both boxes as typed.
                StiRep("Showcondition") = LbBeginday.Text & ": " & TxtBeginday.DateTime.Date & "  " & LbEndday.Text & ": " & TxtEndday.DateTime.Date & "  " & LbStbegin.Text & ": " & TxtMultibegin.Text & "  " & LbStend.Text & ": " & TxtMultiend.Text
                '-----
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                '----------------------------------------------------------------
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '***************************************************************************************************
            Dim quan01 As Decimal = 0
            Dim quan02 As Decimal = 0
            Dim quan03 As Decimal = 0
            Dim quan04 As Decimal = 0
            Dim total01 As Decimal = 0
            Dim total02 As Decimal = 0
            Dim total03 As Decimal = 0
            Dim total04 As Decimal = 0
            Dim mRow As DataRow

            ' Yearly analysis. For each month it counts documents and sums Totalall for each of
            ' the four status codes '0' to '3', producing one row per month.
            If RadioButton11.Checked = True Then  '(Analysis Year)
                '-------- Heard
                Sql = "Select Arname As Months,Totalall As Quan01, Totalall As Quan02, Totalall As Quan03 ,Totalall As Quan04, "
                ' This query only shapes the table. It aliases Arname as Months and Totalall as
                ' the eight Quan and Total columns, and filters on a literal Docno placeholder.
                ' The loop then adds twelve rows to this table, and each column keeps the type of
                ' its source column.
                Sql &= " Totalall As Total01 , Totalall As Total02, Totalall As Total03, Totalall As Total04  "
                Sql &= " From Presalehead Where Docno= 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select
                '--------
                MyDs = New DataSet
                myAdapter.Fill(MyDs, "Presalehead")
                '---------
                Dim myYear As Integer = 0
                Dim mMonth As Integer
                ' A year above 2500 has 543 subtracted, so 2600 becomes 2057; a year of 2500 or
                ' less is used as typed. An empty box leaves myYear at 0. Non-numeric text makes
                ' CInt throw, which the Catch reports.
                If Trim(TxtYear.Text).Length > 0 Then
                    If CInt(TxtYear.Text) > 2500 Then
                        myYear = CInt(TxtYear.Text) - 543
                    Else
                        myYear = CInt(TxtYear.Text)
                    End If
                End If
                '------
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                '------
                For mMonth = 1 To 12
                    ' Count(Docno) counts documents and Sum(Totalall) adds their totals for one
                    ' month, year, status and branch. The month number and year are inserted as
                    ' bare integers.
                    Sql = "Select   Count(Docno) As Quan01, Sum(Totalall) As Total01 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Presalestatus='0' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' An aggregate query without Group By returns one row even when nothing
                    ' matches. In that case Count gives 0 and Sum gives NULL, which the IsDBNull
                    ' branch turns into 0. For example, a month with two status-0 documents of 100
                    ' and 250 yields Quan01 2 and Total01 350.
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 0
                        If Not IsDBNull(mySqldr.Item("Quan01")) Then
                            quan01 = mySqldr.Item("Quan01")
                        Else
                            quan01 = 0
                        End If
                        'Sum Status 0
                        If Not IsDBNull(mySqldr.Item("Total01")) Then
                            total01 = mySqldr.Item("Total01")
                        Else
                            total01 = 0
                        End If
                    End If
                    ' Closed before the next status query reuses myCmd on the same connection.
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan02, Sum(Totalall) As Total02 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Presalestatus='1' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 1
                        If Not IsDBNull(mySqldr.Item("Quan02")) Then
                            quan02 = mySqldr.Item("Quan02")
                        Else
                            quan02 = 0
                        End If
                        'Sum Status 1
                        If Not IsDBNull(mySqldr.Item("Total02")) Then
                            total02 = mySqldr.Item("Total02")
                        Else
                            total02 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan03, Sum(Totalall) As Total03 From Presalehead "
                    ' Status '2' fills the third pair, Quan03 and Total03.
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Presalestatus='2' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 2
                        If Not IsDBNull(mySqldr.Item("Quan03")) Then
                            quan03 = mySqldr.Item("Quan03")
                        Else
                            quan03 = 0
                        End If
                        'Sum Status 2
                        If Not IsDBNull(mySqldr.Item("Total03")) Then
                            total03 = mySqldr.Item("Total03")
                        Else
                            total03 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan04, Sum(Totalall) As Total04 From Presalehead "
                    ' Status '3' fills the fourth pair, Quan04 and Total04.
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Presalestatus='3' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 3
                        If Not IsDBNull(mySqldr.Item("Quan04")) Then
                            quan04 = mySqldr.Item("Quan04")
                        Else
                            quan04 = 0
                        End If
                        'Sum Status 3
                        If Not IsDBNull(mySqldr.Item("Total04")) Then
                            total04 = mySqldr.Item("Total04")
                        Else
                            total04 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '****************
                    mRow = MyDs.Tables("Presalehead").NewRow

                    ' Months 1 to 9 get a leading zero so every label has two characters: 3
                    ' becomes "03" while 11 stays 11.
                    If mMonth < 10 Then
                        mRow("Months") = "0" & mMonth
                    Else
                        mRow("Months") = mMonth
                    End If

                    ' Each status pair is copied into its own columns; the counters keep these
                    ' values only until the next month's queries replace them.
                    mRow("Quan01") = quan01
                    mRow("Total01") = total01

                    mRow("Quan02") = quan02
                    mRow("Total02") = total02

                    mRow("Quan03") = quan03
                    mRow("Total03") = total03

                    mRow("Quan04") = quan04
                    mRow("Total04") = total04

                    MyDs.Tables("Presalehead").Rows.Add(mRow)
                    ' Progress reflects the month just added, so the bar reaches 12 after
                    ' December.
                    ProgressBar.Value = mMonth
                Next
                ' Set to the maximum after the loop, so the bar ends full.
                ProgressBar.Value = ProgressBar.Maximum
                '----------------------------
                If mChkprintdata = "P" Then    'จะ Run เมื่อ Print
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the yearly analysis layout; it receives the twelve-row Presalehead
                ' table built above.
                mRepsize = myReportPath & "\Rep_presaleanalysisbyyear.mrt"

                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The condition shows the year as typed, not the converted myYear, so a year above
                ' 2500 is printed in its original form.
                StiRep("Showcondition") = LbYear.Text & ": " & TxtYear.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If

            '**********************************************************************
            If RadioButton12.Checked = True Then  '(Analysis Stcode)
                '-------- Heard
                Sql = "Select Arname As Months,Totalall As Quan01, Totalall As Quan02, Totalall As Quan03 ,Totalall As Quan04, "
                ' Same shaping query as the yearly analysis. Here the monthly figures come from
                ' View_presale and are restricted to a single stock code.
                Sql &= " Totalall As Total01 , Totalall As Total02, Totalall As Total03, Totalall As Total04  "
                Sql &= " From Presalehead Where Docno= 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select
                '--------
                MyDs = New DataSet
                myAdapter.Fill(MyDs, "Presalehead")
                '---------
                Dim myYear As Integer = 0
                Dim mMonth As Integer
                If Trim(TxtYear.Text).Length > 0 Then
                    If CInt(TxtYear.Text) > 2500 Then
                        myYear = CInt(TxtYear.Text) - 543
                    Else
                        myYear = CInt(TxtYear.Text)
                    End If
                End If
                '-----
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                '-----
                For mMonth = 1 To 12
                    ' Count(Docno) over View_presale counts each matching view row, so a document
                    ' with several rows for this Stcode is counted once per row. The sum here is
                    ' of Amount, not Totalall.
                    Sql = "Select   Count(Docno) As Quan01, Sum(Amount) As Total01 From View_presale "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    ' Only the begin box is used, as an exact Stcode match; TxtMultiend plays no
                    ' part in this report, and an empty begin box matches the empty code.
                    Sql &= " And Stcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='0' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 0
                        If Not IsDBNull(mySqldr.Item("Quan01")) Then
                            quan01 = mySqldr.Item("Quan01")
                        Else
                            quan01 = 0
                        End If
                        'Sum Status 0
                        If Not IsDBNull(mySqldr.Item("Total01")) Then
                            total01 = mySqldr.Item("Total01")
                        Else
                            total01 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan02, Sum(Amount) As Total02 From View_presale "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Stcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='1' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 1
                        If Not IsDBNull(mySqldr.Item("Quan02")) Then
                            quan02 = mySqldr.Item("Quan02")
                        Else
                            quan02 = 0
                        End If
                        'Sum Status 1
                        If Not IsDBNull(mySqldr.Item("Total02")) Then
                            total02 = mySqldr.Item("Total02")
                        Else
                            total02 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan03, Sum(Amount) As Total03 From View_presale "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Stcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='2' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 2
                        If Not IsDBNull(mySqldr.Item("Quan03")) Then
                            quan03 = mySqldr.Item("Quan03")
                        Else
                            quan03 = 0
                        End If
                        'Sum Status 2
                        If Not IsDBNull(mySqldr.Item("Total03")) Then
                            total03 = mySqldr.Item("Total03")
                        Else
                            total03 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan04, Sum(Amount) As Total04 From View_presale "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Stcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='3' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 3
                        If Not IsDBNull(mySqldr.Item("Quan04")) Then
                            quan04 = mySqldr.Item("Quan04")
                        Else
                            quan04 = 0
                        End If
                        'Sum Status 3
                        If Not IsDBNull(mySqldr.Item("Total04")) Then
                            total04 = mySqldr.Item("Total04")
                        Else
                            total04 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '****************
                    mRow = MyDs.Tables("Presalehead").NewRow

                    If mMonth < 10 Then
                        mRow("Months") = "0" & mMonth
                    Else
                        mRow("Months") = mMonth
                    End If

                    mRow("Quan01") = quan01
                    mRow("Total01") = total01

                    mRow("Quan02") = quan02
                    mRow("Total02") = total02

                    mRow("Quan03") = quan03
                    mRow("Total03") = total03

                    mRow("Quan04") = quan04
                    mRow("Total04") = total04

                    MyDs.Tables("Presalehead").Rows.Add(mRow)
                    ProgressBar.Value = mMonth
                Next
                ProgressBar.Value = ProgressBar.Maximum
                '----------------------------
                If mChkprintdata = "P" Then    'จะ Run เมื่อ Print
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the stock-code analysis layout.
                mRepsize = myReportPath & "\Rep_presaleanalysisbystcode.mrt"

                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The condition lists the year as typed and the single stock code taken from the
                ' begin box.
                StiRep("Showcondition") = LbYear.Text & ": " & TxtYear.Text & "  " & LbStbegin.Text & ": " & TxtMultibegin.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            '************************************************************************************************
            If RadioButton13.Checked = True Then  '(Analysis Personcode)
                '-------- Heard
                Sql = "Select Arname As Months,Totalall As Quan01, Totalall As Quan02, Totalall As Quan03 ,Totalall As Quan04, "
                ' Personcode analysis: same shaping query, with monthly counts and Totalall sums
                ' from Presalehead for one person code per status.
                Sql &= " Totalall As Total01 , Totalall As Total02, Totalall As Total03, Totalall As Total04  "
                Sql &= " From Presalehead Where Docno= 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select
                '--------
                MyDs = New DataSet
                myAdapter.Fill(MyDs, "Presalehead")
                '---------
                Dim myYear As Integer = 0
                Dim mMonth As Integer
                ' Same year conversion as the other analysis reports: above 2500 subtract 543,
                ' empty gives 0.
                If Trim(TxtYear.Text).Length > 0 Then
                    If CInt(TxtYear.Text) > 2500 Then
                        myYear = CInt(TxtYear.Text) - 543
                    Else
                        myYear = CInt(TxtYear.Text)
                    End If
                End If
                '------------
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                '------------
                For mMonth = 1 To 12
                    ' Counts documents and sums Totalall for one month, year, status '0' and a
                    ' single Personcode within the branch.
                    Sql = "Select   Count(Docno) As Quan01, Sum(Totalall) As Total01 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    ' As in the stock-code analysis, only TxtMultibegin is used, as an exact
                    ' Personcode match.
                    Sql &= " And Personcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='0' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 0
                        If Not IsDBNull(mySqldr.Item("Quan01")) Then
                            quan01 = mySqldr.Item("Quan01")
                        Else
                            quan01 = 0
                        End If
                        'Sum Status 0
                        If Not IsDBNull(mySqldr.Item("Total01")) Then
                            total01 = mySqldr.Item("Total01")
                        Else
                            total01 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan02, Sum(Totalall) As Total02 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Personcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='1' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 1
                        If Not IsDBNull(mySqldr.Item("Quan02")) Then
                            quan02 = mySqldr.Item("Quan02")
                        Else
                            quan02 = 0
                        End If
                        'Sum Status 1
                        If Not IsDBNull(mySqldr.Item("Total02")) Then
                            total02 = mySqldr.Item("Total02")
                        Else
                            total02 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan03, Sum(Totalall) As Total03 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Personcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='2' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 2
                        If Not IsDBNull(mySqldr.Item("Quan03")) Then
                            quan03 = mySqldr.Item("Quan03")
                        Else
                            quan03 = 0
                        End If
                        'Sum Status 2
                        If Not IsDBNull(mySqldr.Item("Total03")) Then
                            total03 = mySqldr.Item("Total03")
                        Else
                            total03 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '---
                    Sql = "Select   Count(Docno) As Quan04, Sum(Totalall) As Total04 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And Personcode='" & SqlText(TxtMultibegin.Text) & "' "
                    Sql &= " And Presalestatus='3' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 3
                        If Not IsDBNull(mySqldr.Item("Quan04")) Then
                            quan04 = mySqldr.Item("Quan04")
                        Else
                            quan04 = 0
                        End If
                        'Sum Status 3
                        If Not IsDBNull(mySqldr.Item("Total04")) Then
                            total04 = mySqldr.Item("Total04")
                        Else
                            total04 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '****************
                    mRow = MyDs.Tables("Presalehead").NewRow

                    If mMonth < 10 Then
                        mRow("Months") = "0" & mMonth
                    Else
                        mRow("Months") = mMonth
                    End If

                    mRow("Quan01") = quan01
                    mRow("Total01") = total01

                    mRow("Quan02") = quan02
                    mRow("Total02") = total02

                    mRow("Quan03") = quan03
                    mRow("Total03") = total03

                    mRow("Quan04") = quan04
                    mRow("Total04") = total04

                    MyDs.Tables("Presalehead").Rows.Add(mRow)
                    ProgressBar.Value = mMonth
                Next
                ProgressBar.Value = ProgressBar.Maximum
                '----------------------------
                If mChkprintdata = "P" Then    'จะ Run เมื่อ Print
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the person-code analysis layout.
                mRepsize = myReportPath & "\Rep_presaleanalysisbypersoncode.mrt"

                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                StiRep("Showcondition") = LbYear.Text & ": " & TxtYear.Text & "  " & LbPersonbegin.Text & ": " & TxtMultibegin.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If


            ' Sale-percent analysis. Each month compares all documents of the branch with the
            ' documents of status '2', and stores the share of the latter as Salepercent.
            If RadioButton14.Checked = True Then  '(Analysis Salepercent)
                '-------- Heard
                Sql = "Select Arname As Months,Totalall As Quan01, Totalall As Quan03, "
                ' Only Quan01, Quan03, Total01, Total03 and Salepercent are shaped here, because
                ' the 02 and 04 pairs have no use in this report.
                Sql &= " Totalall As Total01 , Totalall As Total03, Totalall As Salepercent  "
                Sql &= " From Presalehead Where Docno= 'XXXXBLANKXXXX' "
                Select Case myDatabasetype
                    Case 0  'OleDB
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(Sql, myConn)
                    Case 1  'SqlClient
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(Sql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, myConn)
                End Select
                '--------
                MyDs = New DataSet
                myAdapter.Fill(MyDs, "Presalehead")
                '---------
                Dim myYear As Integer = 0
                Dim mMonth As Integer
                If Trim(TxtYear.Text).Length > 0 Then
                    If CInt(TxtYear.Text) > 2500 Then
                        myYear = CInt(TxtYear.Text) - 543
                    Else
                        myYear = CInt(TxtYear.Text)
                    End If
                End If
                '------------
                ProgressBar.Maximum = 12
                ProgressBar.Minimum = 0
                '------------
                For mMonth = 1 To 12
                    ' This query has no status filter, so Quan01 and Total01 count and sum every
                    ' document of the branch in that month, whatever its status.
                    Sql = "Select   Count(Docno) As Quan01, Sum(Totalall) As Total01 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    Sql &= " And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Total
                        If Not IsDBNull(mySqldr.Item("Quan01")) Then
                            quan01 = mySqldr.Item("Quan01")
                        Else
                            quan01 = 0
                        End If
                        'Sum Total
                        If Not IsDBNull(mySqldr.Item("Total01")) Then
                            total01 = mySqldr.Item("Total01")
                        Else
                            total01 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '--------
                    Sql = "Select   Count(Docno) As Quan03, Sum(Totalall) As Total03 From Presalehead "
                    Sql &= " Where Month(Days) =" & mMonth & " And  Year(Days)=" & myYear & " "
                    ' Status '2' alone fills Quan03 and Total03, the numerator of the percentage.
                    Sql &= " And Presalestatus='2' And BranchNo='" & myBranchNo & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()  'Read DR เพื่ออ่านข้อมูล
                    If mySqldr.HasRows = True Then
                        'Count Status 2
                        If Not IsDBNull(mySqldr.Item("Quan03")) Then
                            quan03 = mySqldr.Item("Quan03")
                        Else
                            quan03 = 0
                        End If
                        'Sum Status 2
                        If Not IsDBNull(mySqldr.Item("Total03")) Then
                            total03 = mySqldr.Item("Total03")
                        Else
                            total03 = 0
                        End If
                    End If
                    mySqldr.Close()
                    '***********************************
                    mRow = MyDs.Tables("Presalehead").NewRow
                    If mMonth < 10 Then
                        mRow("Months") = "0" & mMonth
                    Else
                        mRow("Months") = mMonth
                    End If
                    mRow("Quan01") = quan01
                    mRow("Total01") = total01

                    mRow("Quan03") = quan03
                    mRow("Total03") = total03

                    ' quan01 is the denominator. When a month has no documents the percentage is
                    ' set to 0, because Decimal division by zero would throw. Example: 12
                    ' documents of which 3 have status '2' give (3 / 12) * 100 = 25.
                    If quan01 > 0 Then
                        mRow("Salepercent") = (quan03 / quan01) * 100
                    Else
                        mRow("Salepercent") = 0.0
                    End If
                    MyDs.Tables("Presalehead").Rows.Add(mRow)
                    ProgressBar.Value = mMonth
                Next
                ProgressBar.Value = ProgressBar.Maximum
                '----------------------------
                If mChkprintdata = "P" Then    'จะ Run เมื่อ Print
                    If MyDs.Tables("Presalehead").Rows.Count = 0 Then  'table from Dataset
                        Cursor.Current = Cursors.Default
                        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        myConn.Close()
                        Exit Sub
                    End If
                End If
                '----------------------------------------------------------
                Dim mRepsize As String = ""
                ' Template for the sale-percent analysis layout.
                mRepsize = myReportPath & "\Rep_presaleanalysisbysalepercent.mrt"

                StiRep.ScriptLanguage = StiReportLanguageType.VB
                StiRep.Load(mRepsize)
                StiRep.Compile()
                ' The condition lists only the year, since this report has no code filter.
                StiRep("Showcondition") = LbYear.Text & ": " & TxtYear.Text
                StiRep("Companyname") = myCompanyName
                StiRep("Companytel") = myCompanyTel
                StiRep("Printname") = myUserName
                StiRep.RegData(MyDs)
                '---
                If mChkprintdata = "P" Then
                    StiRep.Show()
                Else
                    StiRep.Design()
                End If
            End If
            ' Closes on the normal path. Finally closes again, which an already closed ADO.NET
            ' connection accepts.
            myConn.Close()
        Catch ex As Exception
            ' Any failure in the connection, the SQL, the lookups, the year parsing or the report
            ' engine ends up here. The message shows mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on every way out of the Try, including the Exit Sub paths, so the cursor is
            ' reset and the connection closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
