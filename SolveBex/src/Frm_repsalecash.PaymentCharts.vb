' Draws two yearly payment-type charts for one branch and saves a picture of the form.
' GenChartQuanpayment and GenChartTotalpayment each read the year from TxtSaleyear and open the
' shared connection myConn for the database kind in myDatabasetype. Each then queries View_cash
' for sale rows of branch myBranchNo in that calendar year, grouped by Paytype, and writes one
' point per series of its chart: a count in one chart and a sum of Cashmoney in the other. Both
' reset the chart's series to a single labelled point before adding the query results into it. The
' print button renders the whole form to a bitmap and writes it to a file the user picks.
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports System.Globalization

Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ChartQuanpayment with the number of sale payments per payment type for the year in
    ''' TxtSaleyear. An empty year box returns at once and leaves the chart unchanged.
    ''' </summary>
    Private Sub GenChartQuanpayment()
        Dim DS As DataSet
        Dim xSql As String
        Dim UpYear, LoYear, Icount, xMonth As Integer
        Dim LoStartdate, HiStartdate As Date
        Dim DaysInMonth As Integer
        Dim XID() As String

        Dim LoRd As OleDb.OleDbDataReader
        Dim RdSt As SqlClient.SqlDataReader
        Dim MyRd As MySqlDataReader

        Dim series As DevExpress.XtraCharts.Series
        Dim seriesPoint As DevExpress.XtraCharts.SeriesPoint
        Dim i As Integer

        If Trim(TxtSaleyear.Text).Length = 0 Then
            Return
        End If

        ' Only database kinds 0 (OleDb), 1 (SQL Server) and 2 (MySQL) get a new connection. myConn
        ' is a shared form field that is replaced on each call.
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
        xSql = ""
        Icount = 0

        Cursor.Current = Cursors.WaitCursor

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' CInt throws on non-numeric text, and the Catch below shows that as a warning.
            UpYear = CInt(TxtSaleyear.Text)
            LoYear = CInt(TxtSaleyear.Text)

            ' A year above 2500 is lowered by 543 before dates are built, so typing 2567 or 2024
            ' both give the year 2024. Years up to 2500 are used as typed.
            If UpYear > 2500 Then
                UpYear = UpYear - 543
            End If

            If LoYear > 2500 Then
                LoYear = LoYear - 543
            End If

            ' Both bounds use the same year, so the range runs from 1 January to 31 December.
            ' December always has 31 days, so 2024 gives 01/01/2024 and 31/12/2024.
            ' InvariantCulture keeps the parse independent of the user's calendar settings.
            LoStartdate = Date.ParseExact("01/" & 1.ToString("00") & "/" & UpYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            DaysInMonth = Date.DaysInMonth(LoYear, 12)
            HiStartdate = Date.ParseExact(DaysInMonth.ToString & "/" & 12.ToString("00") & "/" & LoYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            xSql = "Select Paytype,Count(Cashmoney) As Countpaytype From View_cash "
            ' The dates go into the SQL text as formatted by SeekDate, while the branch is passed
            ' as a parameter.
            xSql = xSql & " Where Transday Between " & SeekDate(LoStartdate.Date) & " And " & SeekDate(HiStartdate.Date) & " "
            ' OleDb binds parameters by position, so it needs the ? placeholder and ignores the
            ' name given to AddWithValue. SqlClient and MySQL bind by the @BranchNo name.
            xSql = xSql & " And Srcdoc ='Frm_sale' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            ' One row per Paytype present; each row is later drawn on the series of its
            ' Paytype's label in XID.
            xSql = xSql & " Group by Paytype "
            xSql = xSql & " Order by Paytype "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                    ' Appending an empty string turns a Nothing branch number into an empty
                    ' string, so the parameter gets a value.
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
            End Select
            DS = New DataSet
            myAdapter.Fill(DS, "Cashdetail")


            ' The four labels serve as each series' legend name and as the argument text of its
            ' point. Index 2 stands for both cheques and transfers.
            If myLanguage = "TH" Then
                XID = {"เงินสด", "บัตรเคดิต", "เงินโอน", "อื่นๆ"}
            Else
                XID = {"Cash", "Credit card", "Money transfer", "Other"}
            End If

            ' This reset must come before the accumulation loop, which reads Points(0) of each
            ' target series. It also clears values left over from a previous run.
            For i = 0 To ChartQuanpayment.Series.Count - 1
                series = ChartQuanpayment.Series(i)
                If i < XID.Length Then
                    series.Name = XID(i)
                Else
                    series.Name = "Unnamed"
                End If
                series.Points.Clear()
                seriesPoint = New SeriesPoint(XID(i))
                series.Points.Add(seriesPoint)
            Next

            ' Paytype 1 is cash, 2 credit card, 3 (cheque) and 4 transfer, 5 other, as the income
            ' chart of Frm_repcashmoney counts them; a cheque adds to the transfer point. A type
            ' without sales keeps the empty point set above.
            For Icount = 0 To DS.Tables("Cashdetail").Rows.Count - 1
                ' Paytype minus one indexes the map, so Paytype 3 gives index 2 and lands on
                ' series 2. A Paytype outside 1 to 5 raises an exception that the Catch reports,
                ' leaving the chart partly filled.
                i = {0, 1, 2, 2, 3}(CInt(DS.Tables("Cashdetail").Rows(Icount)("Paytype")) - 1)
                ' Adding the series' current value lets two rows land on one series. With 4 cheque
                ' payments and 6 transfers, series 2 ends at 10. The first row for a series starts
                ' from the placeholder set above.
                Dim xValue As Double = CDbl(DS.Tables("Cashdetail").Rows(Icount)("Countpaytype")) + ChartQuanpayment.Series(i).Points(0).Values.Sum()
                ' The point is replaced rather than edited, so each series keeps one point
                ' carrying the running total.
                ChartQuanpayment.Series(i).Points.Clear()
                ChartQuanpayment.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartQuanpayment.Series(i).ValueScaleType = ScaleType.Numerical
                ChartQuanpayment.Series(i).Points.Add(New SeriesPoint(XID(i), {xValue}))
            Next
            myConn.Close()

            ' Exit Try still runs the Finally block, which restores the cursor and closes the
            ' connection on success and failure alike.
            Exit Try
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as GenChartQuanpayment, but fills ChartTotalpayment with the summed
    ''' Cashmoney per payment type instead of a count.
    ''' </summary>
    Private Sub GenChartTotalpayment()
        Dim DS As DataSet
        Dim xSql As String
        Dim UpYear, LoYear, Icount, xMonth As Integer
        Dim LoStartdate, HiStartdate As Date
        Dim DaysInMonth As Integer
        Dim XID() As String

        Dim LoRd As OleDb.OleDbDataReader
        Dim RdSt As SqlClient.SqlDataReader
        Dim MyRd As MySqlDataReader

        Dim series As DevExpress.XtraCharts.Series
        Dim seriesPoint As DevExpress.XtraCharts.SeriesPoint
        Dim i As Integer

        If Trim(TxtSaleyear.Text).Length = 0 Then
            Return
        End If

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
        xSql = ""
        Icount = 0

        Cursor.Current = Cursors.WaitCursor

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            UpYear = CInt(TxtSaleyear.Text)
            LoYear = CInt(TxtSaleyear.Text)

            If UpYear > 2500 Then
                UpYear = UpYear - 543
            End If

            If LoYear > 2500 Then
                LoYear = LoYear - 543
            End If

            LoStartdate = Date.ParseExact("01/" & 1.ToString("00") & "/" & UpYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            DaysInMonth = Date.DaysInMonth(LoYear, 12)
            HiStartdate = Date.ParseExact(DaysInMonth.ToString & "/" & 12.ToString("00") & "/" & LoYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            ' SUM adds up the amounts of each Paytype group within the branch and year.
            xSql = "Select Paytype,SUM(Cashmoney) As Totalpaytype From View_cash "
            xSql = xSql & " Where Transday Between " & SeekDate(LoStartdate.Date) & " And " & SeekDate(HiStartdate.Date) & " "
            xSql = xSql & " And Srcdoc ='Frm_sale' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            ' Each row is mapped by its Paytype onto the series and XID labels below.
            xSql = xSql & " Group by Paytype "
            xSql = xSql & " Order by Paytype "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
            End Select
            DS = New DataSet
            myAdapter.Fill(DS, "Cashdetail")


            If myLanguage = "TH" Then
                XID = {"เงินสด", "บัตรเคดิต", "เงินโอน", "อื่นๆ"}
            Else
                XID = {"Cash", "Credit card", "Money transfer", "Other"}
            End If

            For i = 0 To ChartTotalpayment.Series.Count - 1
                series = ChartTotalpayment.Series(i)
                If i < XID.Length Then
                    series.Name = XID(i)
                Else
                    series.Name = "Unnamed"
                End If
                series.Points.Clear()
                seriesPoint = New SeriesPoint(XID(i))
                series.Points.Add(seriesPoint)
            Next

            ' The series of each Paytype as in GenChartQuanpayment: a cheque adds to the transfers.
            For Icount = 0 To DS.Tables("Cashdetail").Rows.Count - 1
                i = {0, 1, 2, 2, 3}(CInt(DS.Tables("Cashdetail").Rows(Icount)("Paytype")) - 1)
                ' As above, a cheque sum and a transfer sum add up on series 2, so 1500 plus 2500
                ' gives 4000.
                Dim xValue As Double = CDbl(DS.Tables("Cashdetail").Rows(Icount)("Totalpaytype")) + ChartTotalpayment.Series(i).Points(0).Values.Sum()
                ChartTotalpayment.Series(i).Points.Clear()
                ChartTotalpayment.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartTotalpayment.Series(i).ValueScaleType = ScaleType.Numerical
                ChartTotalpayment.Series(i).Points.Add(New SeriesPoint(XID(i), {xValue}))
            Next
            myConn.Close()

            Exit Try
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Handles the button by saving an image of the whole form through SaveCapturedFormImage.
    ''' Nothing is sent to a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a form-sized area of the screen whose top-left corner sits at the fixed screen point
    ''' 129,110, whatever the form's position. The caller owns and disposes the returned bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim bm As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using myGraphic As Graphics = Graphics.FromImage(bm)
            myGraphic.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return bm
    End Function

    Private Sub SaveCapturedFormImage()

        ' 1. Capture the entire form (window)
        Dim formBitmap As New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap renders the form and its child controls, including both charts, into the
        ' bitmap at the form's full size.
        Me.DrawToBitmap(formBitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        ' 2. Save the captured image
        Dim saveFileDialog As New SaveFileDialog()
        Try
            ' The image format is picked from the file name below, not from the filter the user
            ' chose.
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|" & _
                                    "Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = saveFileDialog.FileName

                ' Determine the image format based on the file extension
                Dim imageFormat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png
                ' The extension test ignores case; any name not ending in ".jpg" or ".bmp" is
                ' saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                ' Save errors such as a denied path are not caught here. Finally still disposes
                ' the dialog and bitmap before the exception leaves the method.
                formBitmap.Save(filePath, imageFormat)
                MessageBox.Show("Form image saved successfully!", "Success",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Finally
            If saveFileDialog IsNot Nothing Then saveFileDialog.Dispose()
            ' The bitmap is disposed whether the user saved or cancelled.
            formBitmap.Dispose()
        End Try
    End Sub

End Class
