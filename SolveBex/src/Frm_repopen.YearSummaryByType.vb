' Builds a one-year chart of sales totals grouped by open code, saves a picture of the form to a
' file, and switches the filter layout for one report option. GenChartYearSummarybytype opens the
' shared connection in myModule, queries Openhead for the year typed in TxtSaleyear, and puts one
' summed total per code into the first five series of ChartYearSummarybytype. The connection,
' command and adapter are module-level fields chosen by myModule.myDatabasetype, so the provider
' classes created for them must agree with that value. The print button renders the whole form
' into a bitmap and writes it to a file the user picks.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.IO
Imports System.IO.StringReader
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports System.Text.RegularExpressions
Imports System.Runtime.InteropServices

Partial Public Class Frm_repopen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every series is first reset to a placeholder, and then the first ones are overwritten with
    ''' real totals. A year with fewer than five codes therefore leaves the remaining series holding
    ''' only their placeholder point.
    ''' </summary>
    Private Sub GenChartYearSummarybytype()

        ' Types 0, 1 and 2 select OleDb, SQL Server and MySQL classes. Any other value leaves the
        ' previously created connection and command objects in place.
        If myModule.myDatabasetype = 0 Then
            myModule.myConn = New System.Data.OleDb.OleDbConnection
            myModule.myCmd = New System.Data.OleDb.OleDbCommand

        ElseIf myModule.myDatabasetype = 1 Then
            myModule.myConn = New SqlClient.SqlConnection
            myModule.myCmd = New SqlClient.SqlCommand

        ElseIf myModule.myDatabasetype = 2 Then
            myModule.myConn = New MySqlConnection
            myModule.myCmd = New MySqlCommand

        End If

        Dim myDs As DataSet
        Dim myDs1 As DataSet
        Dim sSql As String = ""
        Dim i As Integer
        Dim icountRecord As Integer = 0
        Dim SeriesArray() As String
        Dim sSeries_name As String()
        Dim rowCount As Integer
        Dim j As Integer
        Dim k As Integer
        Dim iYearbegin As Integer
        Dim iYearend As Integer

        Cursor.Current = Cursors.WaitCursor


        Try

            With myModule.myConn
                ' Closing first lets ConnectionString be reassigned, which is not allowed while
                ' the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            ' Both ends of the range come from the same box, so the range is always one whole
            ' calendar year. A value above 2500 is reduced by 543, so 2567 becomes 2024. CInt
            ' throws on non-numeric text, and the Catch reports that.
            iYearbegin = CInt(TxtSaleyear.Text)
            iYearend = CInt(TxtSaleyear.Text)
            If iYearbegin > 2500 Then iYearbegin -= 543
            If iYearend > 2500 Then iYearend -= 543

            ' Calculate start and end dates of the sale year
            Dim dateStart As Date
            Dim dateEnd As Date
            Dim daysInlastmonth As Integer

            ' Parse start date
            dateStart = Date.ParseExact("01/" & 1.ToString("00") & "/" & iYearbegin.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Calculate the number of days in the last month
            daysInlastmonth = Date.DaysInMonth(iYearend, 12)

            ' Parse end date
            dateEnd = Date.ParseExact(daysInlastmonth.ToString() & "/" & 12.ToString("00") & "/" & iYearend.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' All Openhead rows in the year are grouped by Opencode and Totalall is summed for
            ' each group. Ordering by code decides which codes land in the five series. The date
            ' literals are produced by SeekDate.
            sSql = "Select Opencode, Sum(Totalall) As Totalall from Openhead "

            sSql += " Where Days Between " & SeekDate(dateStart.Date) & " And " & SeekDate(dateEnd.Date) & " "

            sSql += " Group By Opencode Order By Opencode"

            ' The adapter's command must come from the same provider family as myConn, or it
            ' cannot run on that connection.
            If myModule.myDatabasetype = 0 Then
                myModule.myAdapter = New System.Data.OleDb.OleDbDataAdapter
                myModule.myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(sSql, myModule.myConn)
            ElseIf myModule.myDatabasetype = 1 Then
                myModule.myAdapter = New SqlClient.SqlDataAdapter
                myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myModule.myConn)
            ElseIf myModule.myDatabasetype = 2 Then
                myModule.myAdapter = New MySqlDataAdapter
                myModule.myAdapter.SelectCommand = New MySqlCommand(sSql, myModule.myConn)
            End If

            myDs = New DataSet
            myModule.myAdapter.Fill(myDs, "Openhead")
            ' ReDim takes an upper bound, so the array has one slot more than the row count. At
            ' most the first five slots are filled.
            ReDim sSeries_name(myDs.Tables("Openhead").Rows.Count)

            SeriesArray = {"OC1", "OC2", "OC3", "OC4", "OC5"}

            ' Series beyond the five names are called "Unnamed". Each series is cleared and given
            ' a single point that carries only its OC name as the argument and no value.
            For j = 0 To Me.ChartYearSummarybytype.Series.Count - 1
                Dim chartSeries As Series = Me.ChartYearSummarybytype.Series(j)
                If j < SeriesArray.Length Then
                    chartSeries.Name = SeriesArray(j)
                Else
                    chartSeries.Name = "Unnamed"
                End If
                chartSeries.Points.Clear()
                Dim dummyPoint As New SeriesPoint(SeriesArray(j))
                chartSeries.Points.Add(dummyPoint)
            Next

            k = myDs.Tables("Openhead").Rows.Count
            For rowCount = 0 To k - 1
                ' Only rows 0 to 4 are charted, because rows are mapped to series by index. With 7
                ' codes, for example, rows 5 and 6 are ignored.
                If rowCount > 4 Then
                    Exit For
                End If
                sSeries_name(rowCount) = myDs.Tables("Openhead").Rows(rowCount).Item("Opencode").ToString()
                ' A blank or whitespace-only code is labelled with its row index, so the third row
                ' becomes "Empty2" and its point still has a readable argument.
                If String.IsNullOrEmpty(sSeries_name(rowCount)) Or String.IsNullOrWhiteSpace(sSeries_name(rowCount)) Then
                    sSeries_name(rowCount) = "Empty" & rowCount
                End If

                myModule.mySqldr.Close()

                ' Clearing removes the placeholder added above, so the series ends with exactly
                ' one point. That point has the code as a qualitative argument and the summed
                ' Totalall as a numeric value. CDbl throws if the sum is null, and the Catch
                ' reports that.
                Me.ChartYearSummarybytype.Series(rowCount).Points.Clear()
                Me.ChartYearSummarybytype.Series(rowCount).ArgumentScaleType = ScaleType.Qualitative
                Me.ChartYearSummarybytype.Series(rowCount).ValueScaleType = ScaleType.Numerical
                Me.ChartYearSummarybytype.Series(rowCount).Points.Add(New SeriesPoint(sSeries_name(rowCount), CDbl(myDs.Tables("Openhead").Rows(rowCount).Item("Totalall"))))

            Next

            myModule.myConn.Close()


        Catch ex As Exception
            ' Any failure, such as bad year text or a query error, is shown with the mErrorMsg
            ' prefix. The chart is left in whatever state it had reached.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally  'Will execute in all circumstances
            ' This block runs on both the success and the error path, so the cursor is always
            ' restored and the shared connection is closed.
            Cursor.Current = Cursors.Default
            myModule.myConn.Close()
        End Try

    End Sub
    Private Sub BtnPrintSaleyear_Click(sender As Object, e As EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub
    ''' <summary>
    ''' A form-sized area of the screen is copied starting at screen point (129, 110), not at the
    ''' form's own position. The picture therefore matches the form only when the form sits at that
    ''' spot.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim rect As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using g As Graphics = Graphics.FromImage(rect)
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return rect

    End Function

    ''' <summary>
    ''' The form's controls are rendered into a bitmap of its full outer size, and then a file name
    ''' is requested. If the dialog is cancelled, nothing is written. Both Using blocks dispose the
    ''' bitmap and the dialog on every exit.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Draw the form into a bitmap
        Using customBitmap As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(customBitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        Using dlgSave As New SaveFileDialog()
            ' Set file dialog settings
            dlgSave.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            dlgSave.Title = "Save the Captured Form Image"
            dlgSave.DefaultExt = "png"
            dlgSave.AddExtension = True

            ' Show the dialog and check if the user clicked 'OK'
            If dlgSave.ShowDialog() = DialogResult.OK Then
                ' Determine the image format based on the file's extension
                Dim fileName As String = dlgSave.FileName
                ' The extension check ignores case. Anything other than ".jpg" or ".bmp" is
                ' written as PNG.
                Dim fileFormat As System.Drawing.Imaging.ImageFormat = Imaging.ImageFormat.Png

                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    fileFormat = Imaging.ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    fileFormat = Imaging.ImageFormat.Bmp
                End If

                ' Save the captured bitmap
                customBitmap.Save(fileName, fileFormat)

                ' Notify the user of success
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub
    ''' <summary>
    ''' This switches the filter panel to a begin/end day range plus a location choice. The day and
    ''' location controls are shown, and the multi-range, stock-group, multi-code and year inputs
    ''' are hidden. The location label, combo and refresh button are moved to fixed coordinates.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton18.CheckedChanged
        LbBeginday.Visible = True
        TxtBeginday.Visible = True
        LbEndday.Visible = True
        TxtEndday.Visible = True

        LbMultibegin.Visible = False
        TxtMultibegin.Visible = False
        BtnSeekBegin.Visible = False
        LbMultiend.Visible = False
        TxtMultiend.Visible = False
        BtnSeekEnd.Visible = False
        LbLocationcode.Location = New System.Drawing.Point(590, 87)
        ComboLocationcode.Location = New System.Drawing.Point(697, 84)
        BtnLocationrefresh.Location = New System.Drawing.Point(857, 82)

        LbLocationcode.Visible = True
        ComboLocationcode.Visible = True
        BtnLocationrefresh.Visible = True
        LbStgroupcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnStgrouprefresh.Visible = False

        LbMulticode.Visible = False
        TxtMulticode.Visible = False
        BtnMulticode.Visible = False
        LbYear.Visible = False
        TxtYear.Visible = False

        ' The range and code boxes are emptied as well as hidden, so no earlier entry stays in
        ' them. The progress bar restarts from zero.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMulticode.Text = ""
        ProgressBar.Value = 0
    End Sub
End Class
