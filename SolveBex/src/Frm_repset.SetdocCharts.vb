' Fills two DevExpress charts for the year typed in TxtSaleyear, and saves a picture of the form.
' GenChartYearSetdoc counts Sethead documents month by month and puts each month's count in its
' own series. GenChartTop5ProductSet sums Setquan per set from View_set over the whole year and
' plots the five largest totals. Both methods choose provider objects by myDatabasetype (0 OleDb,
' 1 SqlClient, 2 MySQL), open myConn with myStrConn, filter on myBranchNo through a parameter, and
' close the connection in Finally. The print button renders the form to a bitmap and writes it to
' a file the user picks.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar

Imports VideoGrabberNET4_0

Imports DevExpress.XtraCharts
Imports System.Drawing.Printing.PrintDocument
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repset
    Inherits System.Windows.Forms.Form

    Private Sub GenChartYearSetdoc()


        '==> Genarate Chart ยอดขาย เป็น รายเดือนๆๆ 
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

        Dim Rs As OleDbDataReader = Nothing
        Dim rS1 As SqlDataReader = Nothing
        Dim Rs2 As MySqlDataReader = Nothing

        Dim Mysql As String = ""
        Dim iCount As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' CInt throws on text that is not a number, and the Catch shows that message. A year
            ' above 2500 is taken as Buddhist Era and shifted by 543, so 2567 becomes 2024.
            Dim tMBeg As Integer = CInt(TxtSaleyear.Text)
            Dim tMEnd As Integer = CInt(TxtSaleyear.Text)

            '==> Chk Year Th To En
            If tMBeg > 2500 Then tMBeg -= 543

            '==> Chk Year Th To En
            If tMEnd > 2500 Then tMEnd -= 543

            Dim DtBeg As Date
            Dim DtEnd As Date
            Dim iDays As Integer
            Dim Mvalue As Decimal

            Dim MthArray() As String
            For iCount = 0 To 11
                ' DtBeg is the first day of month iCount+1. For iCount = 1 and year 2024, the
                ' string built is "01/02/2024".
                DtBeg = Date.ParseExact("01/" & CInt(iCount + 1).ToString("00") & "/" & tMBeg.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                iDays = Date.DaysInMonth(tMEnd, iCount + 1)
                If iCount + 1 = 2 AndAlso Date.IsLeapYear(tMEnd) Then iDays = 29
                ' DtEnd is the last day of the same month, so February 2024 gives "29/02/2024".
                ' Between is inclusive, so both end days count.
                DtEnd = Date.ParseExact(iDays.ToString & "/" & CInt(iCount + 1).ToString("00") & "/" & tMEnd.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                Mvalue = 0
                Mysql = "Select Count(*) As Totaldoc From Sethead "
                Mysql = Mysql & " Where Days Between " & SeekDate(DtBeg.Date) & " And " & SeekDate(DtEnd.Date) & " "
                ' OleDb binds by position through "?", so the name given to AddWithValue only
                ' matters for SqlClient and MySQL. The dates are put into the text by SeekDate,
                ' not bound as parameters.
                Mysql &= " And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    ' Joining with "" sends the branch as a string, and Nothing becomes an empty
                    ' string.
                    .Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                    ' mySqldr is shared by the form, and it must be closed before the next month
                    ' runs another reader on the same connection.
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                ' Count(*) returns exactly one row. Mvalue stays 0 only if no row is read.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                        Mvalue = CDec(mySqldr.Item("Totaldoc"))
                    Else
                        Mvalue = 0
                    End If
                End If
                mySqldr.Close()

                If myLanguage = "TH" Then
                    MthArray = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    MthArray = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Month iCount goes into series iCount, so the chart needs at least twelve series.
                ' A missing one throws, the Catch fires, and the months already drawn stay on the
                ' chart.
                ChartYearSetdoc.Series(iCount).Points.Clear()
                ChartYearSetdoc.Series(iCount).ArgumentScaleType = ScaleType.Qualitative
                ChartYearSetdoc.Series(iCount).ValueScaleType = ScaleType.Numerical
                ChartYearSetdoc.Series(iCount).Points.Add(New SeriesPoint(MthArray(iCount), Convert.ToDouble(Mvalue)))
            Next

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()

        End Try

    End Sub

    Private Sub GenChartTop5ProductSet()

        '==> Genarate Chart ยอดขาย TOP 5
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

        Dim Mysql As String = ""
        Dim iCount As Integer = 0

        Cursor.Current = Cursors.WaitCursor

        Dim Rs As OleDbDataReader
        Dim rS1 As SqlDataReader
        Dim Rs2 As MySqlDataReader

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim DtBeg As Date

            Dim DtEnd As Date
            Dim iDays As Integer
            Dim iChairArray As String()
            Dim tMBeg As Integer = CInt(TxtSaleyear.Text)
            Dim tMEnd As Integer = CInt(TxtSaleyear.Text)

            '==> Chk Year Th To En
            If tMBeg > 2500 Then tMBeg -= 543

            '==> Chk Year Th To En
            If tMEnd > 2500 Then tMEnd -= 543

            ' The range covers the whole year, from 1 January to the last day of December, which
            ' is always the 31st.
            DtBeg = Date.ParseExact("01/" & CInt(1).ToString("00") & "/" & tMBeg.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            iDays = Date.DaysInMonth(tMEnd, 12)
            DtEnd = Date.ParseExact(iDays.ToString & "/" & CInt(12).ToString("00") & "/" & tMEnd.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            Mysql = "Select Setcode, Setdes, Sum(Setquan) As Totalquan "

            Mysql &= " From View_set Where BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            Mysql &= " And Days Between " & SeekDate(DtBeg.Date) & " And " & SeekDate(DtEnd.Date) & " "
            ' Sorting by total in descending order makes the first five rows the top five. The
            ' query sets no order for ties.
            Mysql = Mysql & " Group By Setcode, Setdes Order By Totalquan DESC;"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(Mysql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(Mysql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(Mysql, myConn)
            End Select
            ' This is the only parameter, and it matches the single placeholder in the View_set
            ' filter.
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
            Dim myDtSet As New DataSet
            myAdapter.Fill(myDtSet, "View_set")

            ' ReDim sets the upper bound, so the array holds one slot more than the row count.
            ' Only the first five slots are filled.
            ReDim iChairArray(myDtSet.Tables("View_set").Rows.Count)

            Dim ChartSerie() As String = {"ST1", "ST2", "ST3", "ST4", "ST5"}

            '==> Clear Series For ChartRanksheight
            Dim MySeries As Series
            ' Every series is renamed ST1 to ST5 and given one empty point labelled with its name.
            ' That placeholder remains only on series that get no data row, for example when fewer
            ' than five sets sold.
            For Serie As Integer = 0 To ChartTop5ProductSet.Series.Count - 1
                MySeries = ChartTop5ProductSet.Series.Item(Serie)
                If Serie < ChartSerie.Length Then
                    MySeries.Name = ChartSerie(Serie)
                Else
                    MySeries.Name = "Unnamed"
                End If
                MySeries.Points.Clear() 'Clear all Bars
                Dim aPoint As New SeriesPoint(ChartSerie(Serie))
                MySeries.Points.Add(aPoint) 'Add new Bar.
            Next

            For iCount = 0 To myDtSet.Tables("View_set").Rows.Count - 1
                ' The loop stops after the fifth row, because the rows are already ranked.
                If iCount > 4 Then Exit For
                '==> Set Chart
                iChairArray(iCount) = myDtSet.Tables("View_set").Rows(iCount).Item("Setdes").ToString()
                ' A blank description is replaced by "Empty" plus its row index, so a blank third
                ' row shows as "Empty2" and still gets its own label.
                If String.IsNullOrEmpty(iChairArray(iCount)) Or String.IsNullOrWhiteSpace(iChairArray(iCount)) Then
                    iChairArray(iCount) = "Empty" & iCount
                End If

                mySqldr.Close()
                ChartTop5ProductSet.Series(iCount).Points.Clear()
                ChartTop5ProductSet.Series(iCount).ArgumentScaleType = ScaleType.Qualitative
                ChartTop5ProductSet.Series(iCount).ValueScaleType = ScaleType.Numerical
                ' CDbl throws on a DBNull Totalquan. The Catch then reports it, and the remaining
                ' series keep their placeholders.
                ChartTop5ProductSet.Series(iCount).Points.Add(New SeriesPoint(iChairArray(iCount), CDbl(myDtSet.Tables("View_set").Rows(iCount).Item("Totalquan"))))
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The print button saves an image of the form rather than sending it to a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub
    ''' <summary>
    ''' Copies screen pixels starting at the fixed screen point (129,110), whatever the form's
    ''' position, into a bitmap the size of the form. The caller owns the returned bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' create a bitmap the same size as SomeForm
        Dim bmp As Bitmap = New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            ' copy from a fixed point of the screen to the entire area of the bitmap
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        ' return the bitmap
        Return bmp
    End Function
    Private Sub SaveCapturedFormImage()
        ' DrawToBitmap paints the form into a bitmap of the form's full width and height. The
        ' Using block disposes it after saving.
        Using bmp As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))

        Using saveDialog As New SaveFileDialog()
            ' The filter offers PNG, JPEG and BMP in that order, and DefaultExt adds ".png" when
            ' the user types no extension.
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True

            ' Cancelling the dialog writes nothing.
            If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim filePath As String = saveDialog.FileName
                ' PNG is the fallback. The extension check ignores case, so ".JPG" is saved as
                ' JPEG and any other extension as PNG data.
                Dim imgFormat As ImageFormat = ImageFormat.Png

                ' Determine the image format based on the file extension
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = ImageFormat.Bmp
                End If

                ' Save has no Catch here, so a failed write, such as a locked or read-only path,
                ' goes back to the button's Click handler.
                bmp.Save(filePath, imgFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
