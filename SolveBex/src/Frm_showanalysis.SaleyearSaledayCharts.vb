' Loads translated captions for the sales analysis form and builds two sales views from the
' branch's sale headers: a twelve-month chart for one year and, for a chosen date range, a daily
' totals grid plus an hourly quantity and amount chart. Each generator creates its own connection
' and command for the provider chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL), opens it
' with myStrConn and closes it in its Finally block. Both count only sales whose Salestatus is 'X'
' and whose BranchNo equals myBranchNo. Errors are shown with the mErrorMsg prefix, which
' SetLanguage may load from the language file.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.GridControl

Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the form's language file one comma-separated line at a time and routes each line by
    ''' its trimmed first field to the helper for that kind of control. GRD1 to GRD7 choose which
    ''' grid view gets the captions, and MSG lines whose second field is ERR or NFD set the error
    ''' and not-found message prefixes.
    ''' </summary>
    Private Sub SetLanguage()

        Dim FILE_NAME As String = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        ' The file check comes before the combos are cleared, so when no file exists the combos
        ' keep their designer items.
        If File.Exists(FILE_NAME) = False Then
            Exit Sub
        End If
        ' From here on both combos start empty, and the designer items are gone even if the file
        ' has no CMB lines.
        ComboTop.Items.Clear()
        ComboType.Items.Clear()

        Using objReader As StreamReader = File.OpenText(FILE_NAME)
            Dim mStrings As String
            Dim mField() As String
            Dim X As String
            mStrings = objReader.ReadLine()
            Do While Not mStrings Is Nothing
                mField = Split(mStrings, ",")
                X = Trim(mField(0))
                If X = "LAB" Or X = "BTN" Or X = "CHB" Or X = "TOT" Or X = "GRB" Or X = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mField)
                End If
                If X = "RBT" Then
                    ShowLangRadio(Me, TabControl, mField)
                End If
                If X = "FRM" Then
                    ShowLangForm(Me, mField)
                End If
                If X = "TST" Or X = "TSP" Then
                    ShowLangToolStrip(Me, mField)
                End If
                If X = "CMB" Then
                    ShowLangCombo(Me, TabControl, mField)
                End If
                If X = "GRD1" Then
                    ShowLangGrid(Me, GridViewSaleday, mField)
                End If
                If X = "GRD2" Then
                    ShowLangGrid(Me, GridViewStcard, mField)
                End If
                If X = "GRD3" Then
                    ShowLangGrid(Me, GridViewProfit, mField)
                End If
                If X = "GRD4" Then
                    ShowLangGrid(Me, GridViewTop, mField)
                End If
                If X = "GRD5" Then
                    ShowLangGrid(Me, GridViewAr, mField)
                End If
                If X = "GRD6" Then
                    ShowLangGrid(Me, GridViewArmonth, mField)
                End If
                If X = "GRD7" Then
                    ShowLangGrid(Me, GridViewStlowhigh, mField)
                End If
                If X = "MSG" Then
                    If mField(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(mField(1), mField)
                    End If
                    If mField(1) = "NFD" Then
                        mNotFoundMsg = ShowLangMSG(mField(1), mField)
                    End If
                End If
                mStrings = objReader.ReadLine()
                ' Reading stops at end of file, where Trim turns Nothing into an empty string. It
                ' also stops at the first blank line, so any entries after a blank line are
                ' ignored.
                If Trim(mStrings).Length = 0 Then Exit Do
            Loop
            objReader.Close()
        End Using
    End Sub

    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        Call GenChartSaleyear()
    End Sub
    ''' <summary>
    ''' Plots total sales for each month of the entered year, running one query per month, and shows
    ''' the year's grand total under the chart.
    ''' </summary>
    Private Sub GenChartSaleyear()
        Try
            ' New connection and command objects replace the form-level ones on every run;
            ' GenChartSaleday replaces them the same way.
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
            Dim Chktotalall As Decimal
            Dim tSumTotal As Decimal
            Dim tYear As Integer
            ' CInt throws on empty or non-numeric text. The Catch then shows the error, and the
            ' chart keeps its old points because it is cleared only after this line.
            tYear = CInt(TxtSaleyear.Text)
            ' Years above 2500 are reduced by 543, so an entry of 2567 queries 2024, while 2024 is
            ' used as typed.
            If tYear > 2500 Then
                tYear = tYear - 543
            End If

            ChartSaleYear.Series(0).Points.Clear()
            Dim mStr As String = ""
            Dim mMonth As Integer = 0
            With ChartSaleYear
                ' Qualitative arguments treat the month labels as plain categories, placed in the
                ' order they are added.
                .Series(0).ArgumentScaleType = ScaleType.Qualitative
                .Series(0).ValueScaleType = ScaleType.Numerical
            End With
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Chktotalall = 0
            tSumTotal = 0
            For mMonth = 1 To 12

                ' Reset each month so a month without sales plots 0 instead of the previous
                ' month's total.
                Chktotalall = 0
                mStr = "Select Sum(Totalall) As Chktotalall From Salehead " & _
                           "Where Month(Days)=" & mMonth & " And Year(Days)=" & tYear & " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' A Sum query returns a single row even when nothing matches, with a NULL value.
                ' The IsDBNull check leaves 0 in that case.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Chktotalall")) Then Chktotalall = mySqldr.Item("Chktotalall")
                End If
                ' The reader must be closed before the next month's ExecuteReader runs on the same
                ' connection.
                mySqldr.Close()
                tSumTotal = tSumTotal + Chktotalall

                Dim sMonth As String
                sMonth = Trim(CStr(mMonth))
                ' Pads to two digits, so month 3 is labelled 03 and the labels run 01 to 12.
                If sMonth.Length = 1 Then
                    sMonth = "0" & sMonth
                End If
                ChartSaleYear.Series(0).Points.Add(New SeriesPoint(sMonth, Convert.ToDouble(Chktotalall)))
            Next
            ChartSaleYear.Series(0).SeriesPointsSorting = SortingMode.None
            ' Only the value TH gets the Thai label, and any other language gets English. The
            ' format turns 1234567.5 into 1,234,567.50.
            If myLanguage = "TH" Then
                LbTotalSaleyear.Text = "รวมรายได้ทั้งสิ้น : " & Format(tSumTotal, "##,##0.00")
            Else
                LbTotalSaleyear.Text = "Grand total : " & Format(tSumTotal, "##,##0.00")
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' A second Close after the one in the Try does not throw, and this one also closes the
            ' connection when an error occurs.
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnGenSaleday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleday.Click
        Call GenChartSaleday()
    End Sub
    ''' <summary>
    ''' Fills the grid with one summed row per sale day in the chosen range, then plots hourly sales
    ''' quantity and amount for the same range and branch.
    ''' </summary>
    Private Sub GenChartSaleday()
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
            Dim mStr As String = ""
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'showdata
            mStr = "Select Days,Sum(Totalall) As ShowTotalall From Salehead  " & _
                    "Where Salestatus = 'X'  And  Days Between " & _
                    SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
            ' The branch filter is added to the date range query. Grouping by Days gives one total
            ' per date, ordered oldest first.
            mStr = mStr & "And BranchNo='" & myBranchNo & "' "
            mStr = mStr & "Group By Days Order By Days"

            ' Define DataAdapter.  
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            Dim dsFillData As New DataSet()
            ' Execute SQL and fill DataTable.
            myAdapter.Fill(dsFillData, "Salehead")
            ' The grid binds to a new table on each run, replacing the previous result.
            GridControlSaleday.DataSource = dsFillData.Tables("Salehead")

            ' Provider 0 uses Mid and the others use Substring. Both take the first two characters
            ' of Times as the hour, so a time starting with 14 falls in group 14.
            If myDatabasetype = 0 Then
                mStr = "Select Mid(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount " & _
               "From View_sale Where Salestatus = 'X' And Days Between " & _
               SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                mStr = mStr & "And BranchNo='" & myBranchNo & "' "
                mStr = mStr & "Group by  Mid(Times,1,2) Order By Mid(Times,1,2)"
            Else
                mStr = "Select Substring(Times,1,2) As Saletime, Sum(Quan) As Sumquan ,Sum(Amount) As Sumamount " & _
            "From View_sale Where Salestatus = 'X' And Days Between " & _
            SeekDate(TxtBeginSaleday.DateTime) & "And " & SeekDate(TxtEndSaleday.DateTime) & " "
                mStr = mStr & "And BranchNo='" & myBranchNo & "' "
                mStr = mStr & "Group by  Substring(Times,1,2) Order By Substring(Times,1,2)"
            End If

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            Dim dsFility As New DataSet()
            myAdapter.Fill(dsFility, "Saletimedata")
            ' Both charts are cleared first, so a range without hourly rows shows no points.
            ChartSaleDay.Series(0).Points.Clear()
            ChartSaleDay.Series(1).Points.Clear()
            ' When there are rows, series 0 gets the hourly quantity and series 1 the amount, both
            ' keyed by the same hour label.
            If dsFility.Tables("Saletimedata").Rows.Count > 0 Then
                Dim Saletime As String
                Dim Quan As Decimal
                Dim Amount As Decimal
                With dsFility.Tables("Saletimedata")
                    For i = 0 To dsFility.Tables("Saletimedata").Rows.Count - 1
                        Saletime = CStr(.Rows(i).Item("Saletime"))
                        Quan = CDec(.Rows(i).Item("Sumquan"))
                        Amount = CDec(.Rows(i).Item("Sumamount"))

                        ChartSaleDay.Series(0).Points.Add(New SeriesPoint(Saletime, Convert.ToDouble(Quan)))
                        ChartSaleDay.Series(1).Points.Add(New SeriesPoint(Saletime, Convert.ToDouble(Amount)))

                    Next
                    ' Points keep their insertion order, which is the ascending hour order from
                    ' the query's Order By.
                    ChartSaleDay.Series(0).SeriesPointsSorting = SortingMode.None
                    ChartSaleDay.Series(1).SeriesPointsSorting = SortingMode.None

                End With
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on both the normal and the error path, so the connection opened above is always
            ' closed.
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The Design and Print menu items both call PrintData and differ only in the letter they pass.
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

End Class
