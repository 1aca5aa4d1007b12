' Builds two DevExpress charts of stock-transfer data for the branch in myBranchNo and the year
' typed in TxtSaleyear, and saves an image of the form. Both chart methods use the shared fields
' myConn, myCmd, myAdapter and mySqldr, which are recreated for the provider chosen by
' myDatabasetype. Each chart method reopens the connection, queries one year of records and fills
' fixed series on its chart. Any error is shown in a warning box, and the connection is closed on
' every path. The print button does not print; it saves a bitmap of the form to a file the user
' chooses.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports System.Globalization
Imports DevExpress.XtraCharts

Partial Public Class Frm_reptransfer
    Inherits System.Windows.Forms.Form

    Private Sub GenChartYearTransferdoc()
        ' Type 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL. Any other value leaves the earlier
        ' objects in place.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim strSql As String = ""
        Dim i As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The connection is closed before its string is replaced, because ADO.NET
                ' providers reject a new ConnectionString on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '==== สร้างกราฟ 
            Dim dtmStart0 As Date
            Dim dtmEnd0 As Date
            Dim dtmStart As Integer
            Dim dtmEnd As Integer
            Dim mDaysInMonth As Integer
            Dim dblTotaldoc As Decimal
            Dim dblArr() As String
            dtmStart = CInt(TxtSaleyear.Text)
            dtmEnd = CInt(TxtSaleyear.Text)
            ' Years above 2500 are read as Buddhist Era and moved to the Common Era. For example,
            ' 2567 becomes 2024.
            If dtmStart > 2500 Then dtmStart = dtmStart - 543
            If dtmEnd > 2500 Then dtmEnd = dtmEnd - 543
            i = 0
            ' Runs one count query per month. Month index i goes into Series(i), so the chart must
            ' have at least twelve series.
            Do While i <= 11
                ' For i = 1 and year 2024 this parses "01/02/2024", which is 1 February.
                ' ParseExact with the invariant culture keeps day-first order whatever the
                ' machine's locale.
                dtmStart0 = Date.ParseExact("01" & "/" & (i + 1).ToString("00") & "/" & dtmStart.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                ' DaysInMonth already returns 29 for February in a leap year, so the check below
                ' does not change the result.
                mDaysInMonth = DateTime.DaysInMonth(dtmEnd, i + 1)
                If (i + 1) = 2 AndAlso DateTime.IsLeapYear(dtmEnd) Then
                    mDaysInMonth = 29
                End If
                dtmEnd0 = Date.ParseExact(mDaysInMonth.ToString() & "/" & (i + 1).ToString("00") & "/" & dtmEnd.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                dblTotaldoc = 0
                strSql = "Select Count(*) As Totaldoc From Transferhead "
                ' The dates are written into the SQL text as whatever SeekDate returns, while the
                ' branch is passed as a parameter.
                strSql = strSql & " Where Days Between " & SeekDate(dtmStart0.Date) & " And " & SeekDate(dtmEnd0.Date) & " "
                ' OleDb binds parameters by position with "?", and the other providers bind by
                ' name. The parameter added below is named "@BranchNo" in every case.
                strSql = strSql & " And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSql
                    .Connection = myConn
                    .Parameters.Clear()
                    ' Joining with "" passes the branch as a string even when myBranchNo is
                    ' Nothing.
                    .Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                ' A Count(*) query without Group By returns one row even when no record matches,
                ' so zero months chart as 0.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                        dblTotaldoc = CDec(mySqldr.Item("Totaldoc"))
                    Else
                        dblTotaldoc = 0.0
                    End If
                End If
                mySqldr.Close()
                If myLanguage = "TH" Then
                    dblArr = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    dblArr = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                ' Each monthly series holds only its own point. The labels are set as categories
                ' and the counts as numbers.
                ChartYearTransferdoc.Series(i).Points.Clear()
                ChartYearTransferdoc.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartYearTransferdoc.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartYearTransferdoc.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(dblArr(i), CDbl(dblTotaldoc)))
                i = i + 1
            Loop
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub GenChartTop5ProductTr()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim strSql As String = ""
        Dim i As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '==== สร้างกราฟ 
            Dim dtmStart0 As Date
            Dim dtmEnd0 As Date
            Dim dtmStart As Integer
            Dim dtmEnd As Integer
            Dim mDaysInMonth As Integer
            dtmStart = CInt(TxtSaleyear.Text)
            dtmEnd = CInt(TxtSaleyear.Text)
            If dtmStart > 2500 Then dtmStart = dtmStart - 543
            If dtmEnd > 2500 Then dtmEnd = dtmEnd - 543
            ' The range runs from 1 January to 31 December of the chosen year, so the totals cover
            ' the whole year.
            dtmStart0 = Date.ParseExact("01" & "/" & 1.ToString("00") & "/" & dtmStart.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            mDaysInMonth = DateTime.DaysInMonth(dtmEnd, 12)
            dtmEnd0 = Date.ParseExact(mDaysInMonth.ToString() & "/" & 12.ToString("00") & "/" & dtmEnd.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            strSql = "Select Stcode, Stdes, Sum(Stquan) As Totalquan "
            strSql = strSql & " From View_transfer Where BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            strSql = strSql & " And Days Between " & SeekDate(dtmStart0.Date) & " And " & SeekDate(dtmEnd0.Date) & " "
            ' Sorting by the summed quantity in descending order puts the largest products first,
            ' so the first five rows are the top five.
            strSql = strSql & " Group By Stcode, Stdes Order By Totalquan DESC;"
            If myDatabasetype = 0 Then
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn)
            ElseIf myDatabasetype = 1 Then
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn)
            End If
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
            Dim mySds As New DataSet
            myAdapter.Fill(mySds, "View_transfer")
            Dim dblArr() As String
            Dim dblData(mySds.Tables("View_transfer").Rows.Count) As String
            Dim dblLeng As Integer
            dblArr = {"ST1", "ST2", "ST3", "ST4", "ST5"}
            Dim e As Integer
            ' Each series first gets a name from ST1 to ST5 and one point with only an argument.
            ' If fewer than five products come back, the remaining series keep that placeholder.
            For e = 0 To ChartTop5ProductTr.Series.Count - 1
                Dim chartSeries As Series = ChartTop5ProductTr.Series(e)
                If e < dblArr.Length Then
                    chartSeries.Name = dblArr(e)
                Else
                    chartSeries.Name = "Unnamed"
                End If
                chartSeries.Points.Clear() ' Clear existing points (if any)
                Dim newPoint As New SeriesPoint(dblArr(e))
                chartSeries.Points.Add(newPoint)
            Next
            dblLeng = mySds.Tables("View_transfer").Rows.Count
            For i = 0 To dblLeng - 1
                ' Only rows 0 to 4 are charted, one per series.
                If i > 4 Then Exit For
                dblData(i) = mySds.Tables("View_transfer").Rows.Item(i).Item("Stdes").ToString()
                ' A blank description becomes "Empty" plus the row index, for example "Empty2", so
                ' the category label is never empty.
                If String.IsNullOrEmpty(dblData(i)) Or String.IsNullOrWhiteSpace(dblData(i)) Then dblData(i) = "Empty" & CStr(i)
                mySqldr.Close()
                ChartTop5ProductTr.Series(i).Points.Clear()
                ChartTop5ProductTr.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartTop5ProductTr.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' The point's value is the row's Totalquan converted to Double. A null total would
                ' make CDbl throw, and the Catch below would report it.
                ChartTop5ProductTr.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(dblData(i), CDbl(mySds.Tables("View_transfer").Rows.Item(i).Item("Totalquan"))))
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
    ''' The print button saves a form image to a file rather than sending anything to a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a screen area the size of the form, starting at fixed screen coordinates, so the
    ''' result does not follow where the form actually is.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As Form) As Bitmap
        Dim bmp As Bitmap = New Bitmap(SomeForm.Width, SomeForm.Height)

        Using gfxBmp As Graphics = Graphics.FromImage(bmp)
            gfxBmp.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return bmp
    End Function

#Region "  Save Image"
    Private Sub SaveCapturedFormImage()
        ' DrawToBitmap renders the form's own controls at its current size, so windows lying on
        ' top of the form do not appear in the image. The Using block disposes the bitmap whether
        ' or not the user saves it.
        Using myBitmap As New Bitmap(Width, Height)
        Me.DrawToBitmap(myBitmap, New Rectangle(0, 0, Width, Height))

        Using dlgSave As New SaveFileDialog()
            dlgSave.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            dlgSave.Title = "Save the Captured Form Image"
            dlgSave.DefaultExt = "png"
            dlgSave.AddExtension = True

            ' If the dialog is cancelled, nothing is written and no message is shown.
            If dlgSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim fileName As String = dlgSave.FileName
                Dim imgFormat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png

                ' The format follows the file name's ending, compared ignoring case. Any ending
                ' other than ".jpg" or ".bmp" saves as PNG.
                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                ' Save writes the bitmap in the chosen format. Errors from it are not caught in
                ' this method, so they pass to the caller.
                myBitmap.Save(fileName, imgFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End Using
        End Using
    End Sub
#End Region
End Class
