' Prepares a stock analysis form by sizing its controls for a screen layout, resetting every input
' to default values and binding empty-schema stock tables to its grids. On load, the language
' setup runs first, then ClearText, then the resize. ClearText resets the dates, years, text boxes
' and progress bars, then refreshes the group codes, the yearly sales chart and the grid bindings.
' SetTemp picks a database provider from the shared myDatabasetype setting. It reuses the shared
' myConn, myCmd and myAdapter objects, so each call replaces whatever another routine left in
' them.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The language file is built and applied before ClearText, so captions are in place before
    ''' ClearText fills data and the chart.
    ''' </summary>
    Private Sub Frm_showanalysis_stocktotal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreateLanguageFileWithGrid(Me, TabControl, GridControlProfit)
        SetLanguage()
        ClearText()
        Formsizemode()
    End Sub

    ''' <summary>
    ''' Sets hard-coded pixel sizes and positions for two layouts keyed by myFormSize. Any value
    ''' other than "ORG" or "FHD" leaves the designer layout untouched.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TxtSaleyear.Size = New System.Drawing.Size(167, 20)
            BtnGenSaleyear.Location = New System.Drawing.Point(265, 13)
            BtnPrintSaleyear.Location = New System.Drawing.Point(309, 13)
            ChartSaleYear.Size = New System.Drawing.Size(965, 430)
            LbTotalSaleyear.Location = New System.Drawing.Point(15, 490)

            BtnGenSaleday.Location = New System.Drawing.Point(481, 13)
            BtnPrintSaleday.Location = New System.Drawing.Point(526, 13)

            GridControlSaleday.Location = New System.Drawing.Point(13, 46)
            GridControlSaleday.Size = New System.Drawing.Size(255, 465)
            ChartSaleDay.Location = New System.Drawing.Point(286, 47)
            ChartSaleDay.Size = New System.Drawing.Size(693, 434)
            LbSaletime.Location = New System.Drawing.Point(525, 491)

            BtnGenStremain.Location = New System.Drawing.Point(896, 13)
            BtnPrintStremain.Location = New System.Drawing.Point(941, 13)

            GridControlStcard.Size = New System.Drawing.Size(963, 451)

            ProgressBarStock.Location = New System.Drawing.Point(16, 503)
            ProgressBarStock.Size = New System.Drawing.Size(963, 13)

            GridControlTop.Size = New System.Drawing.Size(963, 464)
            GridControlStlowhigh.Size = New System.Drawing.Size(966, 450)

            ProgressBar.Location = New System.Drawing.Point(13, 503)
            ProgressBar.Size = New System.Drawing.Size(966, 13)

            TxtYearprofit.Size = New System.Drawing.Size(167, 20)
            BtnGenprofit.Location = New System.Drawing.Point(265, 13)
            BtnPrintprofit.Location = New System.Drawing.Point(309, 13)
            ChartProfit.Size = New System.Drawing.Size(604, 438)
            LbProfit.Location = New System.Drawing.Point(262, 493)
            GridControlProfit.Location = New System.Drawing.Point(640, 47)
            GridControlProfit.Size = New System.Drawing.Size(338, 368)
            GroupBox3.Location = New System.Drawing.Point(640, 421)

            GridControlAr.Size = New System.Drawing.Size(493, 347)

            GridControlArmonth.Location = New System.Drawing.Point(529, 164)
            GridControlArmonth.Size = New System.Drawing.Size(447, 347)

        End If
        ' This is a separate If, not an ElseIf; only one block can match because myFormSize cannot
        ' equal both strings.
        If myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TxtSaleyear.Size = New System.Drawing.Size(317, 20)
            BtnGenSaleyear.Location = New System.Drawing.Point(415, 13)
            BtnPrintSaleyear.Location = New System.Drawing.Point(459, 13)
            ChartSaleYear.Size = New System.Drawing.Size(1700, 695)
            LbTotalSaleyear.Location = New System.Drawing.Point(15, 755)

            BtnGenSaleday.Location = New System.Drawing.Point(500, 13)
            BtnPrintSaleday.Location = New System.Drawing.Point(544, 13)

            GridControlSaleday.Location = New System.Drawing.Point(13, 46)
            GridControlSaleday.Size = New System.Drawing.Size(462, 716)
            ChartSaleDay.Location = New System.Drawing.Point(500, 47)
            ChartSaleDay.Size = New System.Drawing.Size(1210, 694)
            LbSaletime.Location = New System.Drawing.Point(984, 749)

            BtnGenStremain.Location = New System.Drawing.Point(858, 13)
            BtnPrintStremain.Location = New System.Drawing.Point(902, 13)

            GridControlStcard.Size = New System.Drawing.Size(1698, 715)

            ProgressBarStock.Location = New System.Drawing.Point(16, 768)
            ProgressBarStock.Size = New System.Drawing.Size(1698, 13)

            GridControlTop.Size = New System.Drawing.Size(1698, 725)
            GridControlStlowhigh.Size = New System.Drawing.Size(1701, 715)

            ProgressBar.Location = New System.Drawing.Point(13, 768)
            ProgressBar.Size = New System.Drawing.Size(1701, 13)

            TxtYearprofit.Size = New System.Drawing.Size(300, 20)
            BtnGenprofit.Location = New System.Drawing.Point(398, 13)
            BtnPrintprofit.Location = New System.Drawing.Point(442, 13)
            ChartProfit.Size = New System.Drawing.Size(1039, 705)
            LbProfit.Location = New System.Drawing.Point(439, 758)
            GridControlProfit.Location = New System.Drawing.Point(1084, 47)
            GridControlProfit.Size = New System.Drawing.Size(621, 614)
            GroupBox3.Location = New System.Drawing.Point(1367, 667)

            GridControlAr.Size = New System.Drawing.Size(847, 600)

            GridControlArmonth.Location = New System.Drawing.Point(888, 164)
            GridControlArmonth.Size = New System.Drawing.Size(825, 600)

        End If

    End Sub

    ''' <summary>
    ''' The toolbar Clear button does the same full reset as form load, including the database query
    ''' in SetTemp.
    ''' </summary>
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Public so other code can reset the form. Its last three calls refresh data, so it touches
    ''' the database as well as the controls.
    ''' </summary>
    Public Sub ClearText()
        TxtBeginSaleday.DateTime = Now.Date
        TxtEndSaleday.DateTime = Now.Date
        TxtBegintop.DateTime = Now.Date
        TxtEndtop.DateTime = Now.Date
        ComboTop.SelectedIndex = 0
        TxtTop.Value = 30
        TabControl.SelectedIndex = 0
        ' Thai users see Buddhist-era years, so 543 is added; 2024 becomes 2567. If the system
        ' clock already gives a year of 2500 or more, the three year boxes are left as they are.
        ' The integer result is stored in Text by implicit conversion.
        If myLanguage = "TH" Then
            If Now.Year < 2500 Then
                TxtSaleyear.Text = Now.Year + 543
                TxtYearprofit.Text = Now.Year + 543
                TxtYearar.Text = Now.Year + 543
            End If
        Else
            TxtSaleyear.Text = Now.Year
            TxtYearprofit.Text = Now.Year
            TxtYearar.Text = Now.Year
        End If

        TxtBegincode.Text = ""
        TxtEndcode.Text = ""
        TxtArcode.Text = ""
        TxtArname.Text = ""
        TxtAraddr1.Text = ""
        TxtArtel.Text = ""
        TxtLastdate.Text = ""
        TxtLaststcode.Text = ""
        TxtCalcdate.Text = ""
        TxtLastdoc.Text = ""
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        ComboType.SelectedIndex = 0
        ' Both progress bars go back to empty so a previous run's progress does not show.
        ProgressBarStock.Value = 0
        ProgressBar.Value = 0
        ' Group codes are set before the sales chart is regenerated, and the grids are rebound
        ' last.
        SetStgroupcode()
        GenChartSaleyear()
        SetTemp()
    End Sub

    ''' <summary>
    ''' Binds the stock card, top and low/high grids to a Stcodemain table so they carry its columns
    ''' before any report is generated.
    ''' </summary>
    Private Sub SetTemp()
        Dim mySql As String = ""
        Try

            ' 0 selects OleDb, 1 selects SQL Server and 2 selects MySQL; each later Select Case
            ' follows the same mapping.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select
            ' The wait cursor covers the connection and the query. Finally puts the default cursor
            ' back even when an error occurs.
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            With myConn
                ' A connection string cannot be changed while the connection is open, so the
                ' connection is closed before myStrConn is assigned.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The filter on one literal code limits the rows returned; the result is used mainly
            ' for its column layout.
            mySql = "Select *  From Stcodemain " _
                  & "Where Stcode= 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            Dim ds As New DataSet
            ' Fill creates the table with the query's columns even when no row matches, so the
            ' grids still get their column layout.
            myAdapter.Fill(ds, "Stcodemain")

            'STCODE
            GridControlStcard.DataSource = ds.Tables("Stcodemain")
            ' All three grids share one DataTable instance, so a change made through one grid
            ' shows in the others until they are rebound.
            GridControlTop.DataSource = ds.Tables("Stcodemain")
            GridControlStlowhigh.DataSource = ds.Tables("Stcodemain")

            myConn.Close()

        Catch ex As Exception
            ' Any failure, whether in the connection, the query or Fill, is reported with the
            ' shared mErrorMsg prefix and is not rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
            ' A second Close is harmless because closing an already closed ADO.NET connection does
            ' nothing, and this Close also runs when an exception occurs.
            myConn.Close()
        End Try
    End Sub

End Class
