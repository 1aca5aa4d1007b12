' Builds a chart of the five best-selling products for one year and branch, saves a picture of the
' form, and rearranges the filter controls for two report modes. GenChartTopsaleProductValue uses
' the shared members myDatabasetype, myConn, myCmd, myAdapter and myStrConn. It picks OleDb, SQL
' Server or MySQL objects from that one type code, then queries View_sale and fills
' ChartTopsaleProductAmount with one series per ranked product. The print button calls
' SaveCapturedFormImage, which renders the form itself rather than the screen.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums sale amounts per product for the year in TxtSaleyear and the current branch. It then
    ''' puts the top five totals into the first five chart series, largest first, because the query
    ''' orders by total descending. A non-numeric year makes CInt throw, and the Catch turns that
    ''' into a warning box.
    ''' </summary>
    Private Sub GenChartTopsaleProductValue()

        ' The type code decides which provider classes are used in every step below. A value other
        ' than 0, 1 or 2 leaves myConn as it was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select


        Dim dsTest As DataSet
        Dim i As Integer
        Dim mSqlstr As String
        Dim MultiArr As String()
        Dim array As String()
        Dim j As Integer
        Dim seriesPoint As SeriesPoint
        Dim chartControlSeries As Series
        Dim da As DataSet
        Dim DaySlash As Integer

        mSqlstr = ""
        i = 0

        Cursor.Current = Cursors.WaitCursor

        Try

            ' Closing first lets the connection string be reassigned, because ADO.NET does not
            ' allow changing it while the connection is open.
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mBeginyear As Integer = CInt(TxtSaleyear.Text)
            Dim mEndyear As Integer = CInt(TxtSaleyear.Text)

            ' Years above 2500 are lowered by 543; for example, an entry of 2566 queries 2023.
            ' Years of 2500 or below are used as typed.
            If mBeginyear > 2500 Then
                mBeginyear = mBeginyear - 543
            End If

            If mEndyear > 2500 Then
                mEndyear = mEndyear - 543
            End If

            Dim mBeginmonth As Integer = 1
            Dim mEndmonth As Integer = 12

            Dim dBegin As DateTime
            Dim dEnd As DateTime


            ' The range is the whole calendar year, from 01/01 to the last day of December, which
            ' DaysInMonth returns as 31, so 2023 gives 01/01/2023 to 31/12/2023. The fixed pattern
            ' and invariant culture make parsing independent of the machine's regional settings.
            dBegin = DateTime.ParseExact("01/" + mBeginmonth.ToString("00") + "/" + mBeginyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            DaySlash = System.DateTime.DaysInMonth(mEndyear, 12)

            dEnd = DateTime.ParseExact(DaySlash.ToString + "/" + mEndmonth.ToString("00") + "/" + mEndyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            mSqlstr = "Select Stcode, Stdes, Sum(Amount) As TotalAmount From View_sale"

            ' SeekDate turns each date into text that is placed directly in the SQL, while the
            ' branch number is passed as a parameter.
            mSqlstr = mSqlstr & " Where Days Between " & SeekDate(dBegin.Date) & " And " & SeekDate(dEnd.Date) & " "

            ' Only rows with Salestatus 'X' for the current branch are counted, and grouping by
            ' both code and description gives one row per product.
            mSqlstr = mSqlstr & " And Salestatus ='X' And BranchNo=@BranchNo "

            mSqlstr = mSqlstr & " Group By Stcode, Stdes Order By Sum(Amount) DESC"


            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    ' OleDb uses positional '?' markers instead of named ones, so the name is
                    ' replaced and the value is bound by position; the other two providers keep
                    ' @BranchNo.
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr.Replace("@BranchNo", "?"), myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("?", CStr(myBranchNo))
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSqlstr, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", CStr(myBranchNo))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", CStr(myBranchNo))
            End Select

            dsTest = New DataSet
            myAdapter.Fill(dsTest, "View_sale")

            ' ReDim sets the upper bound to the row count, so there is one more slot than there
            ' are rows, and only the first five slots are filled below.
            ReDim MultiArr(dsTest.Tables("View_sale").Rows.Count)

            array = {"A", "B", "C", "D", "E"}

            ' Each existing series is renamed A, B, C and so on by position and reset to a single
            ' placeholder point whose argument is that letter. Series that get no matching result
            ' row keep this point after the fill loop.
            For j = 0 To ChartTopsaleProductAmount.Series.Count - 1

                chartControlSeries = ChartTopsaleProductAmount.Series(j)

                If j < array.Length Then
                    chartControlSeries.Name = array(j)
                Else
                    chartControlSeries.Name = "Unnamed"
                End If

                chartControlSeries.Points.Clear()

                seriesPoint = New SeriesPoint(array(j))

                chartControlSeries.Points.Add(seriesPoint)

            Next

            ' Row i feeds series i, and the loop stops after index 4, so at most five products are
            ' drawn even when the query returns more.
            For i = 0 To dsTest.Tables("View_sale").Rows.Count - 1

                If i > 4 Then
                    Exit For
                End If

                MultiArr(i) = dsTest.Tables("View_sale").Rows(i).Item("Stdes").ToString()

                ' A blank or whitespace description is replaced by a label that carries the row
                ' index; for example, the third row becomes "Empty2". This keeps arguments on the
                ' qualitative axis distinct.
                If String.IsNullOrEmpty(MultiArr(i)) Or String.IsNullOrWhiteSpace(MultiArr(i)) Then
                    MultiArr(i) = "Empty" & i
                End If

                mySqldr.Close()

                ' Clearing removes the placeholder point before the real one is added. The new
                ' point's argument is the product description, and its value is TotalAmount
                ' wrapped in a one-element array.
                ChartTopsaleProductAmount.Series(i).Points.Clear()
                ChartTopsaleProductAmount.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartTopsaleProductAmount.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartTopsaleProductAmount.Series(i).Points.Add(New SeriesPoint(MultiArr(i), New Double() {dsTest.Tables("View_sale").Rows(i).Item("TotalAmount")}))

            Next


            myConn.Close()

        Catch ex As Exception
            ' Any failure while connecting, parsing or filling stops the chart update with a
            ' warning. Series refreshed before the error keep their new points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The cursor is restored and the connection closed on both success and failure.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try


    End Sub


    Private Sub BtnPrintSaleyear_Click(sender As Object, e As EventArgs) Handles BtnPrintSaleyear.Click


        SaveCapturedFormImage()

    End Sub


    ''' <summary>
    ''' Copies a screen region the size of the form into a new bitmap, starting at the fixed screen
    ''' point (129, 110) rather than at the form's own position. The caller owns the returned
    ''' bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As Form) As Bitmap
        Dim BMP As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using G As Graphics = Graphics.FromImage(BMP)
            G.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return BMP
    End Function


    Private Sub SaveCapturedFormImage()

        ' DrawToBitmap paints the form's controls from their current state, so the image does not
        ' depend on what is on screen or on overlapping windows. The Using block disposes the
        ' bitmap after saving or cancelling.
        Using bitmap As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' Cancelling the dialog skips both the save and the success message.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = saveFileDialog.FileName
                Dim imageFormat As ImageFormat = ImageFormat.Png

                ' The extension check ignores case. Any other ending, such as ".jpeg", is saved
                ' as PNG data.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = ImageFormat.Bmp
                End If

                bitmap.Save(filePath, imageFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' Switches the filter panel to range mode: the begin and end text boxes, their seek buttons
    ''' and the transaction check box are shown at fixed positions, and every other filter control
    ''' is hidden. The handler does not test Checked, so it also runs when this button is
    ''' deselected, and each run empties both range boxes.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton17.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False

        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 33)

        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 59)

        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False

        TxtBeginday.Visible = False
        TxtEndday.Visible = False

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""

        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)

        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(695, 56)

        TxtYear.Visible = False

        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False

        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(855, 28)

        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(855, 54)

        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        ChkTransaction.Visible = True
        ChkQuan.Visible = False

        ChkTransaction.Location = New Point(695, 82)

    End Sub


    ''' <summary>
    ''' Uses the same range layout as RadioButton17, plus a month combo and year box on the third
    ''' row, where ChkTransaction is hidden instead. This handler also runs on deselection and
    ''' clears both range boxes.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton18.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False

        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 33)

        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 59)

        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = True
        LbMonth.Location = New Point(590, 85)

        LbYears.Visible = True
        LbYears.Location = New Point(756, 86)

        TxtBeginday.Visible = False
        TxtEndday.Visible = False

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""

        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)

        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(695, 56)

        TxtYear.Visible = True
        TxtYear.Location = New Point(790, 82)

        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = True
        ComboMonth.Location = New Point(695, 81)

        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(855, 28)

        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(855, 54)

        BtnRefresh.Visible = False
        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        ChkTransaction.Visible = False
        ChkQuan.Visible = False

        ' The hidden ChkTransaction sits at nearly the same spot as ComboMonth at (695, 81), so
        ' showing it in this mode would overlap the month combo.
        ChkTransaction.Location = New Point(695, 82)


    End Sub


End Class
