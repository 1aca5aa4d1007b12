' Builds a top-five chart of purchase-order totals per Apcode for the year typed into TxtPoyear,
' and saves an image of the form. GenChartSummaryofTopfiveStcode opens the shared myConn with the
' provider chosen by myDatabasetype. It fills a DataSet with per-Apcode sums for the branch in
' myBranchNo, then reuses myCmd on the same open connection to fetch each name and put one point
' into each of ChartTopsupplier's first five series. The print button saves a DrawToBitmap render
' of the form through a save dialog rather than sending it to a printer.
Imports MySql.Data
Imports System.Drawing.Imaging

Partial Public Class Frm_reppo
    Inherits System.Windows.Forms.Form

#Region "Report Stock Movement"
    Private Sub GenChartSummaryofTopfiveStcode()

        ' A blank or whitespace-only year leaves the chart unchanged; a non-numeric year is caught
        ' below when CType fails inside the Try.
        If Trim(TxtPoyear.Text).Length = 0 Then Exit Sub

        ' myConn and myCmd are shared form fields and must come from the same provider, since
        ' myCmd is later bound to myConn; any value other than 0, 1 or 2 leaves the previous
        ' objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mysql As String = ""
        Dim myIndx As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                ' Closing first lets ConnectionString be reassigned, which ADO.NET connections
                ' reject while open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim strStartyear As Integer = CType(TxtPoyear.Text, Integer)
            Dim strEndyear As Integer = CType(TxtPoyear.Text, Integer)

            ' Years above 2500 are shifted down by 543, so 2567 becomes 2024; the start and end
            ' years always hold the same value.
            If strStartyear > 2500 Then strStartyear = strStartyear - 543
            If strEndyear > 2500 Then strEndyear = strEndyear - 543
            ' The range runs from 1 January to the last day of December, e.g. 01/01/2024 to
            ' 31/12/2024; the invariant culture keeps the dd/MM/yyyy parse independent of the
            ' user's locale.
            Dim StartDate As Date = Date.ParseExact("01/" & 1.ToString("00") & "/" & strStartyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim strDayofEndmonth As Integer = DateTime.DaysInMonth(strEndyear, 12)
            Dim EndDate As Date = Date.ParseExact(strDayofEndmonth.ToString & "/" & 12.ToString("00") & "/" & strEndyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


            ' Totals are summed per Apcode and sorted largest first, so the first five rows are
            ' the top five; the branch value has single quotes doubled before being spliced into
            ' the text.
            mysql = "Select Apcode, Sum(Totalall) As Totalalls From Pohead "
            mysql = mysql & " Where Days Between " & SeekDate(StartDate.Date) & " And " & SeekDate(EndDate.Date) & " "
            mysql = mysql & " And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            mysql = mysql & " Group By Apcode Order By Totalalls Desc"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    With myAdapter
                        .SelectCommand = New OleDb.OleDbCommand(mysql, myConn)
                    End With
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    With myAdapter
                        .SelectCommand = New SqlClient.SqlCommand(mysql, myConn)
                    End With
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    With myAdapter
                        .SelectCommand = New MySqlClient.MySqlCommand(mysql, myConn)
                    End With
            End Select

            Dim MyDs As New DataSet
            myAdapter.Fill(MyDs, "Pohead")

            ' VB array bounds are upper indexes, so this holds Rows.Count + 1 entries; only
            ' indexes 0 to 4 are ever written.
            Dim ArrCodename(MyDs.Tables("Pohead").Rows.Count) As String

            Dim seriesNames As String() = New String(4) {"A", "B", "C", "D", "E"}

            ' Each existing series is renamed (A to E, then Unnamed) and reset to one placeholder
            ' point whose argument is its letter; series without a matching row keep that
            ' placeholder.
            For i As Integer = 0 To ChartTopsupplier.Series.Count - 1
                Dim series As DevExpress.XtraCharts.Series = Me.ChartTopsupplier.Series(i)
                If i < seriesNames.Length Then
                    series.Name = seriesNames(i)
                Else
                    series.Name = "Unnamed"
                End If
                series.Points.Clear()

                Dim points As New DevExpress.XtraCharts.SeriesPoint(seriesNames(i))

                series.Points.Add(points)
            Next

            ' The loop stops after index 4, so at most five series get data; Series(myIndx) is
            ' indexed directly, so the chart needs a series for every row used.
            For myIndx = 0 To MyDs.Tables("Pohead").Rows.Count - 1
                If myIndx > 4 Then Exit For
                mysql = "Select * From Apcode Where Apcode = '" & Replace(MyDs.Tables("Pohead").Rows(myIndx).Item("Apcode").ToString(), "'", "''") & "'"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                ' Read runs before HasRows, so only the first matching Apcode row counts; a
                ' missing row or null Apname gives a label such as Empty2 for the third entry.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Apname")) Then
                        ArrCodename(myIndx) = mySqldr.Item("Apname")
                    Else
                        ArrCodename(myIndx) = "Empty" & CStr(myIndx)
                    End If
                Else
                    ArrCodename(myIndx) = "Empty" & CStr(myIndx)
                End If

                ' The reader must be closed before the next ExecuteReader on the same connection,
                ' which the providers refuse while a reader is open.
                mySqldr.Close()

                ' Replaces the placeholder with one point: the supplier name as a category
                ' argument and its yearly total as the numeric value.
                ChartTopsupplier.Series(myIndx).Points.Clear()
                ChartTopsupplier.Series(myIndx).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative

                ChartTopsupplier.Series(myIndx).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartTopsupplier.Series(myIndx).Points.Add(New DevExpress.XtraCharts.SeriesPoint(ArrCodename(myIndx), New Double() {MyDs.Tables("Pohead").Rows(myIndx).Item("Totalalls")}))
            Next

            myConn.Close()

        Catch ex As Exception
            ' Any failure, such as a bad year or SQL error, is shown with the mErrorMsg prefix;
            ' series updated before the failure keep their new points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Closing again covers the error path; Close on an already closed connection does
            ' nothing.
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "PrintData"
    Private Sub BtnPrintPoyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintPoyear.Click
        PrintData()

    End Sub

    Private Sub PrintData()

        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a form-sized area of the screen starting at screen point (129, 110) into a new
    ''' bitmap; it reads screen pixels, so anything covering that area is captured too.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim Capture As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(Capture)
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return Capture
    End Function

    Private Sub SaveCapturedFormImage()
        Using formImage As New Bitmap(Me.Width, Me.Height) ' Create bitmap object with form size
        Me.DrawToBitmap(formImage, New Rectangle(0, 0, Me.Width, Me.Height)) ' Render form visual to bitmap

        ' Filter order matches the extension checks below; AddExtension appends the chosen
        ' filter's extension, png by default, when the user types none.
        Using saveDialog As New SaveFileDialog()
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True

            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' Get the file path specified by the user
                Dim fileName As String = saveDialog.FileName

                ' Get image format depending on selected file extension
                Dim imageFormat As ImageFormat = ImageFormat.Png ' Default format
                ' Matching ignores case; any other ending, including ".jpeg", is saved as PNG.
                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = ImageFormat.Bmp
                End If

                ' Save image file (bitmap object)
                formImage.Save(fileName, imageFormat)

                ' Shown only after Save returns; a write failure throws out of this method, since
                ' nothing here catches it.
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub
#End Region
End Class
