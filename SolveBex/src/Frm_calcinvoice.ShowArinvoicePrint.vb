' Loads accounts-receivable invoice headers for one document date into an upper grid, shows
' matching detail rows below, opens a chosen invoice in its own form, and prints or designs a
' report of that date's invoices. Each data method builds an OleDb, SQL Server or MySQL connection
' and adapter from myDatabasetype, opens it with myStrConn, fills a fresh DataSet and binds it to
' a grid. ShowArinvoice must run first: ShowDetail and the double-click handlers all read the
' focused row of GridView, which ShowArinvoice fills. The connection, command and adapter live in
' shared fields that every method replaces on each call.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report

Partial Public Class Frm_calcinvoice
    Inherits System.Windows.Forms.Form

#Region "Variable"
#End Region
#Region "Button Working"
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Seek is the only entry point here that reloads the header grid.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ShowArinvoice()
    End Sub
    ''' <summary>
    ''' OleDb binds parameters by position and only understands "?" in the SQL, while SqlClient and
    ''' MySqlClient bind by name. This returns the marker that fits myDatabasetype. The same string
    ''' is used both in the SQL text and as the parameter name, so the two always agree.
    ''' </summary>
    Private Function ParamMarker(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function
    ''' <summary>
    ''' Fills GridControl with the headers for the chosen date, then fills GridControlDetail with
    ''' the View_arinvoice rows for that date and the Arcode of the focused header row. The
    ''' connection is opened once and used for both queries.
    ''' </summary>
    Private Sub ShowArinvoice()
        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other value leaves myConn as it was, so
        ' the calls below work on whatever connection is already there.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim myCond, mSql, mRefdoc As String
        Dim mDs1 As DataSet
        Dim mDte As Date
        mSql = ""
        myCond = ""
        mRefdoc = ""
        myFormParameterStrA = ""

        ' The current search condition text is shown in red above the grids.
        LbCondition.Text = mCondition
        LbCondition.ForeColor = Drawing.Color.Red

        ' If the date editor gives a year below 1900 (for example 0001) or throws, the search uses
        ' today's date instead.
        Try
            mDte = TxtDocday.DateTime
            If mDte.Date.Year < 1900 Then
                mDte = Date.Now
            End If
        Catch mEx As Exception
            mDte = Date.Now
        End Try

        Try
            With myConn
                If myConn.State = ConnectionState.Open Then
                    myConn.Close()
                End If
                ' The connection string can only be changed while the connection is closed, which
                ' is why it is closed first if it is open.
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With

            mSql = "Select * From Arinvoicehead Where Docday=" & SeekDate(mDte) & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            mDs1 = New DataSet
            myAdapter.Fill(mDs1, "Arinvoicehead")
            ' Binding the headers here moves the grid's focus into the new rows. The detail query
            ' below reads the focused row's Arcode from this fresh data.
            GridControl.DataSource = mDs1.Tables("Arinvoicehead")
            '-------------------------------------------------------------------------------------------------
            mSql = "Select * From View_arinvoice Where Docday=" & SeekDate(mDte) & " "
            mSql &= " And Arcode =" & ParamMarker("Arcode") & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' The value is read through Convert.ToString, so a null cell is sent as an empty
            ' string and does not raise an error.
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamMarker("Arcode"), Convert.ToString(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Arcode"))))
            mDs1 = New DataSet
            myAdapter.Fill(mDs1, "Arinvoicedetail")
            GridControlDetail.DataSource = mDs1.Tables("Arinvoicedetail")
            myConn.Close()
        Catch ex As Exception
            ' Any failure in opening, querying or binding is reported as mErrorMsg followed by the
            ' exception text. The connection is then closed, and closing one that is already
            ' closed does not throw.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub GridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.Click
        ShowDetail()
    End Sub
    ''' <summary>
    ''' Reloads the lower grid for the focused header row. It picks one of two sources depending on
    ''' whether that row has a Docno.
    ''' </summary>
    Private Sub ShowDetail()
        ' With no header rows there is nothing to look up, so SetTemp is called and no query is
        ' sent.
        If GridView.RowCount = 0 Then
            SetTemp()
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim myCond, mSql, mRefdoc As String
        Dim mDs1 As DataSet
        mSql = ""
        myCond = ""
        mRefdoc = ""

        Try
            With myConn
                If myConn.State = ConnectionState.Open Then
                    myConn.Close()
                End If
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With

            ' A row without a Docno has no invoice yet. For such a row, the grid lists that
            ' customer's open credit items from View_arcard instead.
            If Convert.ToString(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno"))) = "" Then
                mSql = "Select * From View_arcard Where Arcode=" & ParamMarker("Arcode") & " "
                ' The date range applies only when myFormParameterStrA is "1"; ShowArinvoice resets
                ' it, so after a search no range is applied.
                If myFormParameterStrA = "1" Then
                    mSql = mSql & " And Dateline Between " & SeekDate(myFormParameterStrB) & " And " & SeekDate(myFormParameterStrC) & " "
                End If

                ' Only items with status 'X' and no Refarinvoice link are listed, and only if
                ' Totalcredit is above zero. They are sorted by Arcode and then Refdoc.
                mSql = mSql & " And Status ='X' "
                mSql = mSql & " And Refarinvoice = '' "
                mSql = mSql & " And Totalcredit >0 "
                mSql = mSql & " Order by Arcode,Refdoc "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(ParamMarker("Arcode"), Convert.ToString(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Arcode"))))
                mDs1 = New DataSet
                myAdapter.Fill(mDs1, "Arinvoicedetail")
            Else
                ' A row with a Docno shows that invoice's own lines, looked up by document number.
                mSql = "Select * From View_arinvoice Where Docno=" & ParamMarker("Docno") & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(ParamMarker("Docno"), Convert.ToString(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno"))))
                mDs1 = New DataSet
                myAdapter.Fill(mDs1, "Arinvoicedetail")
            End If
            ' Both branches fill a table named Arinvoicedetail, so the grid binds the same way in
            ' either case.
            GridControlDetail.DataSource = mDs1.Tables("Arinvoicedetail")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        If GridView.RowCount = 0 Then
            Exit Sub
        End If
        ' The IsDBNull test comes first, and AndAlso stops before the comparison with "" when the
        ' cell is DBNull.
        If Not IsDBNull(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno"))) AndAlso _
            GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno")) <> "" Then
            ' The form opens only if OpenPermission returns "Y" and CheckForm returns False. If
            ' either check fails, the double-click does nothing.
            If OpenPermission("Frm_arinvoice") = "Y" Then
                If CheckForm("Frm_arinvoice") = False Then
                    Dim frmDes As New Frm_arinvoice
                    frmDes.MdiParent = Frm_main
                    frmDes.Show()
                    ' The new child form is shown first and then told which Docno to load. The
                    ' Docno is read again from the focused header row.
                    frmDes.ShowArinvoice(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno")))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same Docno test and opening steps as the header double-click. The Docno is read
    ''' from GridView, the header grid, not from the detail grid.
    ''' </summary>
    Private Sub GridViewDetail_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewDetail.DoubleClick
        If GridView.RowCount = 0 Then
            Exit Sub
        End If
        If Not IsDBNull(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno"))) AndAlso _
            GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno")) <> "" Then
            If OpenPermission("Frm_arinvoice") = "Y" Then
                If CheckForm("Frm_arinvoice") = False Then
                    Dim frmDes As New Frm_arinvoice
                    frmDes.MdiParent = Frm_main
                    frmDes.Show()
                    frmDes.ShowArinvoice(GridView.GetRowCellValue(GridView.FocusedRowHandle, GridView.Columns("Docno")))
                End If
            End If
        End If
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' "P" previews the report and any other value opens the designer. Each mode is blocked when
    ''' its right flag (mCanprint or mCandesign) is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mySta As New StiReport
        Dim mySrep As String
        Dim mySqlpr As String

        ' The layout file Rep_calcinvoice.mrt is loaded from myReportPath.
        mySrep = myReportPath & "\Rep_calcinvoice.mrt"
        mySqlpr = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If myConn.State = ConnectionState.Open Then
                    myConn.Close()
                End If
                myConn.ConnectionString = myStrConn
                myConn.Open()
            End With

            ' Docno is selected twice under the aliases Thaibaht and Engbaht. This creates two
            ' extra columns in the DataTable, and the loop below overwrites them with the amount
            ' in words.
            mySqlpr = "Select View_arinvoice.*,Docno As Thaibaht,Docno As Engbaht "
            mySqlpr = mySqlpr & " From View_arinvoice "
            ' This reads the editor's date with the same year-below-1900 fallback used by
            ' ShowArinvoice.
            Dim mPrDte As Date = TxtDocday.DateTime
            If mPrDte.Date.Year < 1900 Then mPrDte = Date.Now
            mySqlpr = mySqlpr & " Where Docday=" & SeekDate(mPrDte) & " "

            mySqlpr = mySqlpr & " Order by Arcode,Refdoc "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlpr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlpr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySqlpr, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "View_arinvoice")
            ' Only preview stops on an empty result. Design mode goes on with zero rows, so the
            ' layout can still be edited.
            If mChkprintdata = "P" Then
                If myDs.Tables("View_arinvoice").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    ' Leaving here still runs the Finally block, which resets the cursor and
                    ' closes the connection again.
                    Exit Sub
                End If
            End If
            ' For each row, Totalall is passed to ThaiBaht and EngBaht, and the returned text
            ' replaces the Docno copies held in the two alias columns.
            For I As Integer = 0 To myDs.Tables("View_arinvoice").Rows.Count - 1
                myDs.Tables("View_arinvoice").Rows(I).Item("Thaibaht") = ThaiBaht(myDs.Tables("View_arinvoice").Rows(I).Item("Totalall"))
                myDs.Tables("View_arinvoice").Rows(I).Item("Engbaht") = EngBaht(myDs.Tables("View_arinvoice").Rows(I).Item("Totalall"), "", "")
            Next
            mySta.ScriptLanguage = StiReportLanguageType.VB
            mySta.Load(mySrep)
            ' The layout is loaded and compiled with VB script before the company, user and tax
            ' values are assigned through the report's indexer.
            mySta.Compile()
            mySta("Companyname") = myCompanyName
            mySta("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            mySta("Companytel") = myCompanyTel
            mySta("Companyfax") = myCompanyFax
            mySta("Printname") = myUserName
            mySta("Companyreg") = myCompanyReg
            mySta("Companytax") = myCompanyTax

            ' The DataSet is registered with its single table, View_arinvoice, under the name used
            ' by the fill above.
            mySta.RegData(myDs)
            If mChkprintdata = "P" Then
                mySta.Show()
            Else
                mySta.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region
End Class
