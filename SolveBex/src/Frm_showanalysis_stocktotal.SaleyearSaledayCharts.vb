' Loads translated captions for this form and builds two sales charts from the Salehead table and
' the View_sale view. GenChartSaleyear runs one query per month of a typed year, plots twelve
' monthly totals and shows their grand total. GenChartSaleday fills a grid with daily totals
' between two dates and charts quantity and amount by hour of sale. Both chart routines pick
' OleDb, SqlClient or MySql objects from myDatabasetype, then reuse the shared myConn, myCmd and
' myAdapter fields. They open myConn with myStrConn and close it in Finally. Two toolbar items
' hand a mode letter to PrintData.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports System.IO

Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder one comma-separated line at a
    ''' time; the first field is a tag that decides which helper applies the rest of the line.
    ''' </summary>
    Private Sub SetLanguage()
        Dim FileName As String
        Dim sTemp As String
        Dim Buffer() As String
        Dim CtrName As String

        FileName = Application.StartupPath & "\Language\" & Me.Name & ".ns"   'get filename
        ' A missing file returns before the combo lists are cleared, so the designer's captions
        ' and items stay as they are.
        If Not File.Exists(FileName) Then Exit Sub

        ComboTop.Items.Clear()
        ComboType.Items.Clear()
        Using sr As StreamReader = File.OpenText(FileName)
            sTemp = sr.ReadLine
            Do While Not sTemp Is Nothing
                Buffer = Split(sTemp, ",")
                CtrName = Trim(Buffer(0))
                ' Plain caption tags all go through ShowLangText, which also receives the tab
                ' control and tooltip.
                If CtrName = "LAB" Or _
                   CtrName = "BTN" Or _
                   CtrName = "CHB" Or _
                   CtrName = "TOT" Or _
                   CtrName = "GRB" Or _
                   CtrName = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, Buffer)
                End If
                If CtrName = "RBT" Then ShowLangRadio(Me, TabControl, Buffer)
                If CtrName = "FRM" Then ShowLangForm(Me, Buffer)
                If CtrName = "TST" Or CtrName = "TSP" Then ShowLangToolStrip(Me, Buffer)
                If CtrName = "CMB" Then ShowLangCombo(Me, TabControl, Buffer)
                ' GRD1 to GRD7 each address a fixed grid view on the form, so the numbering in the
                ' file must follow this mapping.
                If CtrName = "GRD1" Then ShowLangGrid(Me, GridViewSaleday, Buffer)
                If CtrName = "GRD2" Then ShowLangGrid(Me, GridViewStcard, Buffer)
                If CtrName = "GRD3" Then ShowLangGrid(Me, GridViewProfit, Buffer)
                If CtrName = "GRD4" Then ShowLangGrid(Me, GridViewTop, Buffer)
                If CtrName = "GRD5" Then ShowLangGrid(Me, GridViewAr, Buffer)
                If CtrName = "GRD6" Then ShowLangGrid(Me, GridViewArmonth, Buffer)
                If CtrName = "GRD7" Then ShowLangGrid(Me, GridViewStlowhigh, Buffer)

                ' Only ERR and NFD messages are kept; mErrorMsg becomes the prefix of the
                ' exception text shown by the chart routines' Catch blocks.
                If CtrName = "MSG" Then
                    If Buffer(1) = "ERR" Then mErrorMsg = ShowLangMSG(Buffer(1), Buffer)
                    If Buffer(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(Buffer(1), Buffer)
                End If

                sTemp = sr.ReadLine
                ' Reading stops at the first blank line as well as at end of file, because Trim of
                ' Nothing gives an empty string; lines after a blank line are never applied.
                If Trim(sTemp).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        GenChartSaleyear()
    End Sub

    ''' <summary>
    ''' Builds the monthly chart with one aggregate query per month rather than a single grouped
    ''' query, so all twelve months appear even when some have no sales.
    ''' </summary>
    Private Sub GenChartSaleyear()
        Dim Stmonth, Year1 As Integer
        Dim Chktotalall, Sumtotalall As Decimal
        Dim Sql As String
        Dim OuConn As OleDbDataReader
        Dim SqlConn As SqlDataReader
        Dim MyReader As MySqlDataReader
        Dim mykey As String
        Dim Chkmonth As Integer

        Try
            ' Values 0, 1 and 2 select Access/OleDb, SQL Server and MySQL objects; any other value
            ' creates nothing new and the previous myConn and myCmd are reused.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDbConnection
                    myCmd = New OleDbCommand
                Case 1
                    myConn = New SqlConnection
                    myCmd = New SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select

            Cursor.Current = Cursors.WaitCursor
            ' Non-numeric text makes CInt throw, which lands in the Catch block and shows
            ' mErrorMsg with the exception text.
            Year1 = CInt(TxtSaleyear.Text)      'CInt is function convert to integer
            ' Years above 2500 are taken as Buddhist Era and shifted to Gregorian, e.g. 2567
            ' becomes 2024.
            If Year1 > 2500 Then
                Year1 -= 543
            End If
            ChartSaleYear.Series(0).Points.Clear()
            Sql = ""

            Stmonth = 0
            ChartSaleYear.Series(0).ArgumentScaleType = ScaleType.Qualitative       'Set Argument Scale Type to Qualitative
            ChartSaleYear.Series(0).ValueScaleType = ScaleType.Numerical            'Set Value Scale Type to Numerical

            ' Any connection left open is closed first so the connection string can be set again
            ' before opening.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Sumtotalall = 0
            Chktotalall = 0
            Stmonth = 1

            ' Runs for months 1 through 12; month and year are concatenated into the SQL as
            ' integers, while the branch goes in as a parameter.
            Do
                Sumtotalall = 0
                Sql = "Select Sum(Totalall) As Chktotalall From Salehead "
                Sql &= "Where Month(Days)=" & Stmonth & " And Year(Days)=" & Year1 & " And Salestatus = 'X' " & _
                       " And BranchNo=@BranchNo "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    ' A SUM over no rows still returns one row holding NULL, so a month without
                    ' sales keeps Sumtotalall at 0 and is plotted as zero.
                    .Read()
                    If .HasRows = True Then
                        If Not IsDBNull(.Item("Chktotalall")) Then
                            Sumtotalall = .Item("Chktotalall")
                        End If
                    End If
                    .Close()
                End With

                ' Chktotalall accumulates all twelve monthly sums for the grand-total label.
                Chktotalall += Sumtotalall
                ' Months are zero-padded because the qualitative arguments sort as text: "09"
                ' sorts before "10", whereas "9" would sort after it.
                mykey = Trim(CStr(Stmonth))
                If mykey.Length = 1 Then
                    mykey = "0" & mykey
                End If

                ChartSaleYear.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mykey, Sumtotalall))
                Stmonth += 1
            Loop Until Stmonth > 12

            ChartSaleYear.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending       'Sort Points in Series to Ascending
            ' The label language follows myLanguage, not the language file, and the total is
            ' formatted with thousands separators and two decimals.
            If myLanguage = "TH" Then
                LbTotalSaleyear.Text = "รวมรายได้ทั้งสิ้น : " & Format(Chktotalall, "##,##0.00")
            Else
                LbTotalSaleyear.Text = "Grand total : " & Format(Chktotalall, "##,##0.00")
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnGenSaleday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleday.Click
        GenChartSaleday()
    End Sub

    ''' <summary>
    ''' Two independent queries run over the same date range and branch: Salehead grouped by day
    ''' feeds the grid, and View_sale grouped by hour feeds the two chart series.
    ''' </summary>
    Private Sub GenChartSaleday()
        Dim MyDataset As DataSet
        Dim Day1 As String
        Dim Total, Qty As Decimal
        Dim Sql As String
        Dim OuConn As OleDbDataReader
        Dim SqlConn As SqlDataReader
        Dim MyReader As MySqlDataReader
        Dim i As Integer
        Dim V As Integer

        Try
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDbConnection
                    myCmd = New OleDbCommand
                Case 1
                    myConn = New SqlConnection
                    myCmd = New SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select

            Sql = ""

            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Create DataGrid
            Sql = "Select Days,Sum(Totalall) As ShowTotalall From Salehead  "
            ' SeekDate turns each picker date into the literal embedded in the SQL; only BranchNo
            ' is passed as a parameter.
            Sql &= "Where Salestatus = 'X'  And  Days Between " & SeekDate(TxtBeginSaleday.DateTime) & _
                   "And " & SeekDate(TxtEndSaleday.DateTime) & " "
            Sql &= "And BranchNo=@BranchNo "
            Sql &= "Group By Days Order By Days"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDbCommand(Sql, myConn)
                    End With
                Case 1
                    myAdapter = New SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlCommand(Sql, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlCommand(Sql, myConn)
                    End With
            End Select
            ' The parameter is added after the provider-specific command exists, since the adapter
            ' is recreated in each branch of the Select.
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)

            MyDataset = New DataSet
            myAdapter.Fill(MyDataset, "Salehead")
            ' The grid is bound directly to the filled table, one row per sale day with its summed
            ' Totalall.
            GridControlSaleday.DataSource = MyDataset.Tables("Salehead")

            'Create Chart
            If myDatabasetype = 0 Then  'MSaccess 
                Sql = "Select Mid(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount "
                Sql &= "From View_sale Where Salestatus = 'X' And Days Between " & SeekDate(TxtBeginSaleday.DateTime) & _
                       "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                Sql &= "And BranchNo=@BranchNo "
                Sql &= "Group by  Mid(Times,1,2) Order By Mid(Times,1,2)"
            Else
                Sql = "Select Substring(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount "
                Sql &= "From View_sale Where Salestatus = 'X' And Days Between " & SeekDate(TxtBeginSaleday.DateTime) & _
                       "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                Sql &= "And BranchNo=@BranchNo "
                Sql &= "Group by  Substring(Times,1,2) Order By Substring(Times,1,2)"
            End If

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDbCommand(Sql, myConn)
                    End With
                Case 1
                    myAdapter = New SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlCommand(Sql, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlCommand(Sql, myConn)
                    End With
            End Select
            ' The second adapter replaces the first in myAdapter, so the branch parameter must be
            ' added again.
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)

            MyDataset = New DataSet
            myAdapter.Fill(MyDataset, "Saletimedata")

            ' The chart points are cleared, and redrawn when the hourly query returns rows.
            ChartSaleDay.Series(0).Points.Clear()
            ChartSaleDay.Series(1).Points.Clear()
            ' With no rows in range both series stay empty after the clear above.
            If MyDataset.Tables("Saletimedata").Rows.Count > 0 Then

                For i = 0 To MyDataset.Tables("Saletimedata").Rows.Count - 1
                    Day1 = CStr(MyDataset.Tables("Saletimedata").Rows(i).Item("Saletime"))
                    Qty = CDec(MyDataset.Tables("Saletimedata").Rows(i).Item("Sumquan"))
                    Total = CDec(MyDataset.Tables("Saletimedata").Rows(i).Item("Sumamount"))

                    ' Series 0 carries quantity and series 1 carries amount, both keyed by the
                    ' same hour text so their points line up.
                    ChartSaleDay.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(Day1, Qty))
                    ChartSaleDay.Series(1).Points.Add(New DevExpress.XtraCharts.SeriesPoint(Day1, Total))
                Next

                ChartSaleDay.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending       'Sort Points in Series to Ascending
                ChartSaleDay.Series(1).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending       'Sort Points in Series to Ascending
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on success and on error alike, so the connection is released even when a query
            ' fails.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both toolbar items call PrintData and differ only in the letter passed, "D" here and "P"
    ''' below.
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

End Class
