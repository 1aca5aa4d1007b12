' Resets and lays out the analysis form when it opens or the clear button is pressed. Load sets up
' the language text, resets the inputs through ClearText, then resizes controls for the chosen
' screen mode. ClearText sets the date pickers to today and the year boxes to the current year
' (Buddhist Era under TH). It also empties the code and customer fields and zeroes the progress
' bars before calling the grouping, yearly chart and grid setup routines. SetTemp opens a
' connection for the configured database type and binds one Stcodemain table to three grids,
' replacing the shared connection, command and adapter variables each time.
Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Formsizemode runs last, so its fixed sizes and positions replace the designer layout after
    ''' the text and values are set.
    ''' </summary>
    Private Sub Frm_showanalysis_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call myModule.CreateLanguageFileWithGrid(Me, Me.TabControl, GridControlProfit)
        Call SetLanguage()
        Call ClearText()
        Call Formsizemode()
    End Sub
    ''' <summary>
    ''' Applies one of two hard-coded layouts depending on myFormSize, and any other value leaves
    ''' the designer sizes untouched. The two checks are separate Ifs, so only an exact match of ORG
    ''' or FHD changes anything. Each block resizes the form first and then moves the grids, charts
    ''' and buttons of every tab to fit that size.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            'APP
            TxtSaleyear.Size = New Size(167, 20)
            BtnGenSaleyear.Location = New System.Drawing.Point(265, 13)
            BtnPrintSaleyear.Location = New System.Drawing.Point(309, 13)
            ChartSaleYear.Size = New Size(965, 430)
            LbTotalSaleyear.Location = New System.Drawing.Point(15, 490)
            BtnGenSaleday.Location = New System.Drawing.Point(481, 13)
            BtnPrintSaleday.Location = New System.Drawing.Point(526, 13)
            GridControlSaleday.Location = New System.Drawing.Point(13, 46)
            GridControlSaleday.Size = New Size(255, 465)
            ChartSaleDay.Location = New System.Drawing.Point(286, 47)
            ChartSaleDay.Size = New Size(693, 434)
            LbSaletime.Location = New System.Drawing.Point(525, 491)
            BtnGenStremain.Location = New System.Drawing.Point(896, 13)
            BtnPrintStremain.Location = New System.Drawing.Point(941, 13)

            GridControlStcard.Size = New Size(963, 451)
            ProgressBarStock.Location = New System.Drawing.Point(16, 503)
            ProgressBarStock.Size = New Size(963, 13)
            'MOV
            GridControlTop.Size = New Size(963, 464)

            GridControlStlowhigh.Size = New Size(966, 450)
            ProgressBar.Location = New System.Drawing.Point(13, 503)
            ProgressBar.Size = New Size(966, 13)
            'PFT
            TxtYearprofit.Size = New Size(167, 20)
            BtnGenprofit.Location = New System.Drawing.Point(265, 13)
            BtnPrintprofit.Location = New System.Drawing.Point(309, 13)
            ChartProfit.Size = New Size(604, 438)
            LbProfit.Location = New System.Drawing.Point(262, 493)
            GridControlProfit.Location = New System.Drawing.Point(640, 47)
            GridControlProfit.Size = New Size(338, 368)
            GroupBox3.Location = New System.Drawing.Point(640, 421)

            'AR
            GridControlAr.Size = New Size(493, 347)
            GridControlArmonth.Location = New System.Drawing.Point(529, 164)
            GridControlArmonth.Size = New Size(447, 347)
        End If
        '-------------------- APP
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            'APP
            TxtSaleyear.Size = New Size(317, 20)
            BtnGenSaleyear.Location = New System.Drawing.Size(415, 13)
            BtnPrintSaleyear.Location = New System.Drawing.Size(459, 13)
            ChartSaleYear.Size = New Size(1700, 695)
            LbTotalSaleyear.Location = New System.Drawing.Size(15, 755)
            BtnGenSaleday.Location = New System.Drawing.Point(500, 13)
            BtnPrintSaleday.Location = New System.Drawing.Point(544, 13)
            GridControlSaleday.Location = New System.Drawing.Point(13, 46)
            GridControlSaleday.Size = New Size(462, 716)
            ChartSaleDay.Location = New System.Drawing.Point(500, 47)
            ChartSaleDay.Size = New Size(1210, 694)
            LbSaletime.Location = New System.Drawing.Point(984, 749)
            BtnGenStremain.Location = New System.Drawing.Point(858, 13)
            BtnPrintStremain.Location = New System.Drawing.Point(902, 13)

            GridControlStcard.Size = New Size(1698, 715)
            ProgressBarStock.Location = New System.Drawing.Point(16, 768)
            ProgressBarStock.Size = New Size(1698, 13)


            'MOVE
            GridControlTop.Size = New Size(1698, 725)
            GridControlStlowhigh.Size = New Size(1701, 715)
            ProgressBar.Location = New System.Drawing.Point(13, 768)
            ProgressBar.Size = New Size(1701, 13)

            'PFT
            TxtYearprofit.Size = New Size(300, 20)
            BtnGenprofit.Location = New System.Drawing.Point(398, 13)
            BtnPrintprofit.Location = New System.Drawing.Point(442, 13)
            ChartProfit.Size = New Size(1039, 705)
            LbProfit.Location = New System.Drawing.Point(439, 758)
            GridControlProfit.Location = New System.Drawing.Point(1084, 47)
            GridControlProfit.Size = New Size(621, 614)
            GroupBox3.Location = New System.Drawing.Point(1367, 667)

            'AR
            GridControlAr.Size = New Size(847, 600)
            GridControlArmonth.Location = New System.Drawing.Point(888, 164)
            GridControlArmonth.Size = New Size(825, 600)

        End If
    End Sub

    ''' <summary>
    ''' Clearing from the toolbar runs the same full reset as opening the form, including the chart
    ''' and grid rebinding.
    ''' </summary>
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' The last three calls run after the year boxes are filled, so anything they read from those
    ''' boxes sees the current year.
    ''' </summary>
    Public Sub ClearText()
        ' Now.Date drops the time part, so each picker holds midnight of today.
        TxtBeginSaleday.DateTime = Now.Date
        TxtEndSaleday.DateTime = Now.Date
        TxtStprocessday.DateTime = Now.Date
        TxtBegintop.DateTime = Now.Date
        TxtEndtop.DateTime = Now.Date
        ComboTop.SelectedIndex = 0
        TxtTop.Value = 30
        TabControl.SelectedIndex = 0
        ' Under TH the year is shown in the Buddhist Era, for example 2024 + 543 = 2567. The <
        ' 2500 check skips the addition when the system calendar already returns a year that high,
        ' avoiding a double offset. In that case the three year boxes keep their previous text.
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
        ProgressBarStock.Value = 0
        ProgressBar.Value = 0
        Call SetStgroupcode()
        Call GenChartSaleyear()
        Call SetTemp()
    End Sub
    ''' <summary>
    ''' Binds the stock-card, top and low/high grids to one DataTable filled from Stcodemain, so all
    ''' three share the same columns and rows.
    ''' </summary>
    Private Sub SetTemp()
        Dim mySql As String = ""
        Try
            ' The provider is chosen by myDatabasetype: 0 OleDb, 1 SQL Server client, 2 MySQL. Any
            ' other value keeps whatever connection and command objects were left from earlier
            ' calls.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2
                    myConn = New MySql.Data.MySqlClient.MySqlConnection
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
            End Select
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' Closing first allows a connection that is still open to take the new connection
                ' string, which can only be changed while closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Selects by a fixed code rather than loading the whole table, so the grids receive
            ' the table's columns plus only rows whose Stcode equals that literal.
            mySql = "Select *  From Stcodemain Where Stcode= 'XXXXBLANKXXXX' "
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

            Dim myData = New DataSet
            ' Because the connection is already open, Fill uses it as is and leaves it open
            ' afterwards.
            myAdapter.Fill(myData, "Stcodemain")

            GridControlStcard.DataSource = myData.Tables("Stcodemain")
            GridControlTop.DataSource = myData.Tables("Stcodemain")
            GridControlStlowhigh.DataSource = myData.Tables("Stcodemain")

            myConn.Close()
        Catch ex As Exception
            ' Errors from connecting or filling are shown to the user and swallowed, so the caller
            ' carries on as if the grids were bound.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Closing again in Finally covers the error path, and Close on an already closed
            ' connection does nothing.
            myConn.Close()
        End Try
    End Sub
End Class
