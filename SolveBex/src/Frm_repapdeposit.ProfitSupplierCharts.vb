' Builds two DevExpress charts of supplier deposit totals from Apdeposithead for the year typed in
' TxtYearchart, and saves a picture of the form to an image file. Both chart routines pick
' connection and command classes by myDatabasetype (0 OLE DB, 1 SqlClient, 2 MySQL), open
' myStrConn and filter on myBranchNo. The monthly routine runs one summing query per month and
' puts each total in its own ChartProfit series. The supplier routine runs one grouped query for
' the whole year, then looks up the names of the first five suppliers in Apcode for
' ChartTopSuppliers. myConn, myCmd, mySqldr and myAdapter are shared fields that each call
' replaces.
Imports System.Globalization
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dictionary
Imports Stimulsoft.Base.Localization

Partial Public Class Frm_repapdeposit
    Inherits System.Windows.Forms.Form

    Private Sub GenChartSummaryofprofit()
        Dim I As Integer
        Dim STRSQL As String
        Dim mrsExpand As DataSet
        Dim reader As OleDb.OleDbDataReader
        Dim Sqlreader As SqlClient.SqlDataReader
        Dim Myreader As MySql.Data.MySqlClient.MySqlDataReader
        Dim StartDate As Date
        Dim EndDate As Date
        Dim mYearStart As Integer
        Dim mYearEnd As Integer
        Dim LastDay As Integer
        Dim MonthOrder As String() = Nothing
        Dim TotalDeposit As Decimal

        ' With a blank year the charts keep whatever they showed before.
        If Trim(TxtYearchart.Text).Length = 0 Then Exit Sub

        ' Any other myDatabasetype value leaves myConn and myCmd as the previous call set them.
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

        STRSQL = ""
        I = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' CInt throws on non-numeric text, which the Catch below shows as a warning.
            mYearStart = CInt(TxtYearchart.Text)
            mYearEnd = CInt(TxtYearchart.Text)

            ' Years above 2500 are reduced by 543, so 2567 is queried as 2024. Smaller values are
            ' used as typed.
            If mYearStart > 2500 Then mYearStart = mYearStart - 543
            If mYearEnd > 2500 Then mYearEnd = mYearEnd - 543

            For I = 0 To 11
                '1st day on month
                StartDate = Date.ParseExact("01" & "/" & (I + 1).ToString("00") & "/" & mYearStart.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                'last day of the month
                LastDay = System.DateTime.DaysInMonth(mYearEnd, I + 1)
                If I + 1 = 2 Then If Date.IsLeapYear(mYearEnd) Then LastDay = 29
                ' For I = 1 and year 2024 this gives 01/02/2024 to 29/02/2024. Invariant culture
                ' keeps the dd/MM/yyyy parse independent of the user's locale.
                EndDate = Date.ParseExact(LastDay.ToString() & "/" & (I + 1).ToString("00") & "/" & mYearEnd.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                TotalDeposit = 0
                STRSQL = "Select Sum(Totaldeposit) As Totaldeposit From Apdeposithead "
                ' Between includes both ends, so the first and last day of the month are both
                ' counted.
                STRSQL = STRSQL & " Where Days Between " & SeekDate(StartDate.Date) & " And " & SeekDate(EndDate.Date) & " "
                ' Apostrophes are doubled so the branch number stays inside its quoted literal.
                STRSQL = STRSQL & " And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = STRSQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    ' SUM over no matching rows still returns one row with NULL. The IsDBNull
                    ' check turns that into a total of 0.
                    .Read()

                    If .HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Totaldeposit")) Then
                            TotalDeposit = mySqldr.Item("Totaldeposit")
                        Else
                            TotalDeposit = 0
                        End If
                    End If
                    ' The reader must be closed before the next ExecuteReader on the same
                    ' connection.
                    .Close()
                End With

                ' myLanguage "TH" selects the Thai month labels and anything else selects English.
                ' The array is index-aligned with I.
                If myLanguage = "TH" Then
                    MonthOrder = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    MonthOrder = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Clearing first keeps repeated runs from stacking points in the same series.
                ChartProfit.Series(I).Points.Clear()
                ChartProfit.Series(I).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartProfit.Series(I).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartProfit.Series(I).Points.Add(New DevExpress.XtraCharts.SeriesPoint(MonthOrder(I), New Double() {Convert.ToDouble(TotalDeposit)}))
            Next

            myConn.Close()
        Catch ex As Exception
            ' A failure stops the loop, and months already plotted stay on the chart.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success too, so the cursor is always restored and the connection closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ranks suppliers by their deposit total for the year and charts the top five, one supplier
    ''' per series of ChartTopSuppliers, labelled with the supplier name from Apcode.
    ''' </summary>
    Private Sub GenChartTopSuppliers()
        Dim I As Integer
        Dim J As Integer
        Dim STRSQL As String
        Dim mrsExpand As DataSet
        Dim reader As OleDb.OleDbDataReader
        Dim Sqlreader As SqlClient.SqlDataReader
        Dim Myreader As MySql.Data.MySqlClient.MySqlDataReader
        Dim StartDate As Date
        Dim EndDate As Date
        Dim mYearStart As Integer
        Dim mYearEnd As Integer
        Dim LastDay As Integer

        If Trim(TxtYearchart.Text).Length = 0 Then Exit Sub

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

        STRSQL = ""
        I = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mYearStart = CInt(TxtYearchart.Text)
            mYearEnd = CInt(TxtYearchart.Text)

            If mYearStart > 2500 Then mYearStart = mYearStart - 543
            If mYearEnd > 2500 Then mYearEnd = mYearEnd - 543

            '1st day on month
            StartDate = Date.ParseExact("01" & "/" & (1).ToString("00") & "/" & mYearStart.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            'last day of the year
            LastDay = System.DateTime.DaysInMonth(mYearEnd, 12)
            ' The range runs from 1 January to 31 December of the chosen year.
            EndDate = Date.ParseExact(LastDay.ToString() & "/" & (12).ToString("00") & "/" & mYearEnd.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            STRSQL = "Select Apcode, Sum(Totaldeposit) As Totaldeposit From Apdeposithead "
            STRSQL = STRSQL & " Where Days Between " & SeekDate(StartDate.Date) & " And " & SeekDate(EndDate.Date) & " "
            STRSQL = STRSQL & " And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            STRSQL = STRSQL & " Group By Apcode "
            ' Sorting descending puts the largest depositors in the first rows, which are the only
            ' ones plotted.
            STRSQL = STRSQL & " Order By Sum(Totaldeposit) Desc"

            ' The adapter has to match the provider chosen above, because it runs on the same
            ' myConn.
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(STRSQL, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(STRSQL, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(STRSQL, myConn)
            End Select

            mrsExpand = New DataSet 'Initial Dataset
            myAdapter.Fill(mrsExpand, "Apdeposithead")

            ' A VB array bound is the upper index, so this holds Rows.Count + 1 names, indexed by
            ' row number.
            Dim MenuItemsS(mrsExpand.Tables("Apdeposithead").Rows.Count) As String
            Dim Top5 As String() = New String() {"A", "B", "C", "D", "E"}

            ' Every series is first reset to a letter name with a point that has only an argument.
            ' A series with no supplier for that rank then shows just that placeholder.
            For J = 0 To ChartTopSuppliers.Series.Count - 1
                Dim se As DevExpress.XtraCharts.Series
                Dim seriesPoint As DevExpress.XtraCharts.SeriesPoint

                se = ChartTopSuppliers.Series(J)

                If J < Top5.Length Then
                    se.Name = Top5(J)
                Else
                    se.Name = "Unnamed"
                End If

                se.Points.Clear()
                seriesPoint = New DevExpress.XtraCharts.SeriesPoint(Top5(J))
                se.Points.Add(seriesPoint)
            Next

            For I = 0 To mrsExpand.Tables("Apdeposithead").Rows.Count - 1

                ' Only rows 0 to 4 are used; with fewer rows the loop ends at the row count.
                If I > 4 Then Exit For

                ' The supplier code from the grouped result is quoted with doubled apostrophes for
                ' the lookup.
                STRSQL = "Select * From Apcode Where Apcode = '" & Replace(mrsExpand.Tables("Apdeposithead").Rows(I).Item("Apcode").ToString(), "'", "''") & "'"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = STRSQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                With mySqldr
                    .Read()

                    ' A missing Apcode row or a null Apname gives a label such as "Empty2" for the
                    ' third-ranked supplier.
                    If .HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Apname")) Then
                            MenuItemsS(I) = mySqldr.Item("Apname")
                        Else
                            MenuItemsS(I) = "Empty" & CStr(I)
                        End If
                    Else
                        MenuItemsS(I) = "Empty" & CStr(I)
                    End If
                    .Close()
                End With

                ' This removes the placeholder point added above before the real total is plotted.
                ChartTopSuppliers.Series(I).Points.Clear()
                ChartTopSuppliers.Series(I).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartTopSuppliers.Series(I).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' The value comes from the grouped Totaldeposit of the same row I, so names and
                ' totals stay paired by rank.
                ChartTopSuppliers.Series(I).Points.Add(New DevExpress.XtraCharts.SeriesPoint(MenuItemsS(I), New Double() {mrsExpand.Tables("Apdeposithead").Rows(I).Item("Totaldeposit")}))
            Next

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Print saves an image of the form instead of sending it to a printer.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Returns a bitmap the size of the form. The caller owns it and must dispose it.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim SomeFormImage As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(SomeFormImage)
            ' Copies a screen area the size of the form, starting at screen point (129, 110), so
            ' the result shows whatever is on screen there.
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return SomeFormImage
    End Function

    Private Sub SaveCapturedFormImage()
        Dim formBitmap As New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap renders the form's own drawing, so windows covering it do not appear in the
        ' image.
        Me.DrawToBitmap(formBitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        Dim sfd As New SaveFileDialog()
        Try
            sfd.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            sfd.Title = "Save the Captured Form Image"
            sfd.DefaultExt = "png"
            sfd.AddExtension = True

            If sfd.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = sfd.FileName
                Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png

                ' The extension picks the encoder: .jpg gives JPEG, .bmp gives BMP, and any other
                ' name is saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                formBitmap.Save(filePath, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Finally
            If sfd IsNot Nothing Then
                sfd.Dispose()
            End If
            formBitmap.Dispose()
        End Try
    End Sub
End Class
