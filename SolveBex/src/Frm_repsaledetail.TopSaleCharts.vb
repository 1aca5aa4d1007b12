' Builds two top-five yearly sales charts for the year typed in TxtSaleyear, and saves a picture
' of the form. GenChartTopsaleEmp and GenChartTopsaleCustomer follow the same path: pick provider
' objects from myDatabasetype, open myConn with myStrConn, sum Salehead.Totalall per salesperson
' or customer code from 1 January to 31 December, then look up names for the first five codes and
' put one point on each chart series. Both share the form-level myConn, myCmd, myAdapter and
' mySqldr, so each reader is closed before the next lookup runs on the same connection.
' SaveCapturedFormImage draws the form into a bitmap and writes it in the format chosen by the
' file extension.
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Drawing.Imaging

Partial Public Class Frm_repsaledetail
    Inherits System.Windows.Forms.Form

#Region "Chart"
    ''' <summary>
    ''' Fills ChartTopsaleEmp with up to five salespeople ranked by yearly sales total; it returns
    ''' at once when the year box is blank or only spaces.
    ''' </summary>
    Private Sub GenChartTopsaleEmp()
        If Trim(TxtSaleyear.Text).Length = 0 Then Exit Sub
        ' myDatabasetype 0, 1 and 2 select OleDb, SQL Server and MySQL objects; any other value
        ' leaves myConn and myCmd as they already were.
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
        Dim myNewComboID As Integer
        Dim DsTemp As DataSet
        Dim mySQL As String = ""
        Dim myCount As Integer = 0
        Dim Myno As Integer
        Dim myYear1 As Integer
        Dim myYear2 As Integer
        Dim mybegDate As Date
        Dim myendDate As Date
        Cursor.Current = Cursors.WaitCursor
        'Prepare Header Data.-------------------------------------------------------------
        Try
            ' Closes a connection left open before its connection string is reassigned, since
            ' ADO.NET does not allow changing the string on an open connection.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' CInt throws on non-numeric text, and the Catch below turns that into a message box.
            myYear1 = CInt(TxtSaleyear.Text)
            myYear2 = CInt(TxtSaleyear.Text)
            ' Years above 2500 are shifted down by 543, so 2567 becomes 2024; values of 2500 or
            ' less are used as typed.
            If myYear1 > 2500 Then myYear1 = myYear1 - 543
            If myYear2 > 2500 Then myYear2 = myYear2 - 543

            ' The range runs from the first of January to the last day of December of one year,
            ' e.g. 01/01/2024 to 31/12/2024; the invariant culture makes the dd/MM/yyyy parse
            ' independent of the machine's locale.
            mybegDate = DateTime.ParseExact("01" & "/" & 1.ToString("00") & "/" & myYear1.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim myDMonEnd As Integer
            myDMonEnd = DateTime.DaysInMonth(myYear2, CInt(12))
            myendDate = DateTime.ParseExact(myDMonEnd.ToString & "/" & 12.ToString("00") & "/" & myYear2.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            mySQL = "Select Personcode, Sum(Totalall) As Totalalls From Salehead "
            ' Between includes both boundary dates.
            mySQL &= " Where Days Between " & SeekDate(mybegDate.Date) & " And " & SeekDate(myendDate.Date) & " "
            ' Only rows with Salestatus X in the current branch are counted; single quotes in
            ' myBranchNo are doubled so the string literal stays closed.
            mySQL &= " And Salestatus ='" & "X" & "' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            ' Sorting by total, highest first, puts the best seller in row 0, which the name loop
            ' relies on to take the top five.
            mySQL &= " Group By Personcode Order By Totalalls Desc"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select

            DsTemp = New DataSet
            myAdapter.Fill(DsTemp, "Salehead")
            ' dk holds one display name per result row; VB array bounds are upper indexes, so it
            ' has Rows.Count + 1 slots.
            Dim dk(DsTemp.Tables("Salehead").Rows.Count) As String
            Dim DataNameOfSeries() As String = {"A", "B", "C", "D", "E"}
            ' Resets every series on the chart: the first five are renamed A to E and each gets
            ' one placeholder point with its letter as argument, so series without a matching
            ' sales row still show a labelled point.
            For Ix As Integer = 0 To ChartTopsaleEmp.Series.Count - 1
                Dim Series1 As Series = ChartTopsaleEmp.Series(Ix)
                If Ix < DataNameOfSeries.Length Then
                    Series1.Name = DataNameOfSeries(Ix)
                Else
                    Series1.Name = "Unnamed"
                End If
                Series1.Points.Clear()
                Dim newPoint As SeriesPoint = New SeriesPoint(DataNameOfSeries(Ix))
                Series1.Points.Add(newPoint)
            Next Ix

            For Iw As Integer = 0 To DsTemp.Tables("Salehead").Rows.Count - 1
                ' Stops after index 4, so at most five codes are looked up and plotted.
                If Iw > 4 Then Exit For
                mySQL = "Select * From Personcode "
                mySQL &= "Where Personcode = '" & Replace(DsTemp.Tables("Salehead").Rows(Iw)("Personcode").ToString, "'", "''") & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Read moves to the first row and HasRows tells whether the code exists; a missing
                ' code or a null Personname gives a label such as Empty2 for index 2.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Personname")) Then
                        dk(Iw) = mySqldr.Item("Personname")
                    Else
                        dk(Iw) = "Empty" & CStr(Iw)
                    End If
                Else
                    dk(Iw) = "Empty" & CStr(Iw)
                End If
                ' The reader is closed before the next ExecuteReader because the shared connection
                ' serves one open reader at a time.
                mySqldr.Close()
                ' Replaces the placeholder with one point: the name as qualitative argument and
                ' the summed total as numeric value, e.g. 152000.5 under that salesperson's name.
                ChartTopsaleEmp.Series(Iw).Points.Clear()
                ChartTopsaleEmp.Series(Iw).ArgumentScaleType = ScaleType.Qualitative
                ChartTopsaleEmp.Series(Iw).ValueScaleType = ScaleType.Numerical
                ChartTopsaleEmp.Series(Iw).Points.Add(New SeriesPoint(dk(Iw), New Double() {CDbl(DsTemp.Tables("Salehead").Rows(Iw)("Totalalls"))}))

            Next Iw
            myConn.Close()

        Catch ex As Exception
            ' Any failure, from parsing the year to a query error, is shown with the mErrorMsg
            ' prefix rather than rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on success or failure, restoring the cursor and closing the connection; closing
            ' an already closed connection raises no error.
            myConn.Close()
        End Try


    End Sub
#End Region

#Region "Chart"
    ''' <summary>
    ''' Same flow as GenChartTopsaleEmp, but groups sales by Arcode and labels points with Arname
    ''' from the Arcode table, filling ChartTopsaleCustomer.
    ''' </summary>
    Private Sub GenChartTopsaleCustomer()
        If Trim(TxtSaleyear.Text).Length = 0 Then Exit Sub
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
        Dim myNewComboID As Integer

        Dim DsTemp As DataSet
        Dim mySQL As String = ""
        Dim myCount As Integer = 0
        Dim Myno As Integer
        Dim myYear1 As Integer
        Dim myYear2 As Integer
        Dim mybegDate As Date
        Dim myendDate As Date

        Cursor.Current = Cursors.WaitCursor

        'Prepare Header Data.-------------------------------------------------------------
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            myYear1 = CInt(TxtSaleyear.Text)
            myYear2 = CInt(TxtSaleyear.Text)
            If myYear1 > 2500 Then myYear1 = myYear1 - 543
            If myYear2 > 2500 Then myYear2 = myYear2 - 543

            mybegDate = DateTime.ParseExact("01" & "/" & 1.ToString("00") & "/" & myYear1.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim myDMonEnd As Integer
            myDMonEnd = DateTime.DaysInMonth(myYear2, CInt(12))
            myendDate = DateTime.ParseExact(myDMonEnd.ToString & "/" & 12.ToString("00") & "/" & myYear2.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


            ' Customer totals per Arcode over the same year range, highest first.
            mySQL = "Select Arcode, Sum(Totalall) As Totalalls From Salehead "
            mySQL &= " Where Days Between " & SeekDate(mybegDate.Date) & " And " & SeekDate(myendDate.Date) & " "
            mySQL &= " And Salestatus ='" & "X" & "' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
            mySQL &= " Group By Arcode Order By Totalalls Desc"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select

            DsTemp = New DataSet
            myAdapter.Fill(DsTemp, "Salehead")
            Dim dk(DsTemp.Tables("Salehead").Rows.Count) As String
            Dim DataNameOfSeries() As String = {"A", "B", "C", "D", "E"}
            For Ix As Integer = 0 To ChartTopsaleCustomer.Series.Count - 1
                Dim Series1 As Series = ChartTopsaleCustomer.Series(Ix)
                If Ix < DataNameOfSeries.Length Then
                    Series1.Name = DataNameOfSeries(Ix)
                Else
                    Series1.Name = "Unnamed"
                End If
                Series1.Points.Clear()
                Dim newPoint As SeriesPoint = New SeriesPoint(DataNameOfSeries(Ix))
                Series1.Points.Add(newPoint)
            Next Ix
            For Iw As Integer = 0 To DsTemp.Tables("Salehead").Rows.Count - 1
                If Iw > 4 Then Exit For
                mySQL = "Select * From Arcode "
                mySQL &= "Where Arcode = '" & Replace(DsTemp.Tables("Salehead").Rows(Iw)("Arcode").ToString, "'", "''") & "'"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' A found row with a non-null Arcode takes its Arname as label; otherwise the
                    ' label becomes EmptyN with the row index.
                    If Not IsDBNull(mySqldr.Item("Arcode")) Then
                        dk(Iw) = mySqldr.Item("Arname")
                    Else
                        dk(Iw) = "Empty" & CStr(Iw)
                    End If
                Else
                    dk(Iw) = "Empty" & CStr(Iw)
                End If
                ' Closed before the next lookup on the shared connection.
                mySqldr.Close()
                ChartTopsaleCustomer.Series(Iw).Points.Clear()
                ChartTopsaleCustomer.Series(Iw).ArgumentScaleType = ScaleType.Qualitative
                ChartTopsaleCustomer.Series(Iw).ValueScaleType = ScaleType.Numerical
                ChartTopsaleCustomer.Series(Iw).Points.Add(New SeriesPoint(dk(Iw), New Double() {CDbl(DsTemp.Tables("Salehead").Rows(Iw)("Totalalls"))}))

            Next Iw
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try


    End Sub
#End Region

#Region "Chart Save Screen Image"
    ''' <summary>
    ''' Saving the form image is this button's only action.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a screen area starting at screen point 129,110, as large as the form, into a new
    ''' bitmap; the form's own position on screen is not used.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' Create a bitmap
        Dim SmallForm As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(SmallForm)
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return SmallForm
    End Function

    ''' <summary>
    ''' Renders the form through DrawToBitmap into a bitmap the size of the whole form, then asks
    ''' where to save it.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Create a bitmap from the current form
        Using capturedImage As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(capturedImage, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Save the captured image
        Using dialog As New SaveFileDialog()
            dialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            dialog.Title = "Save the Captured Form Image"
            dialog.DefaultExt = "png"
            dialog.AddExtension = True

            ' Cancelling the dialog skips the save; the Using blocks still dispose the dialog and
            ' the bitmap.
            If dialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = dialog.FileName
                ' PNG is the default; a name ending in .jpg, .jpeg or .bmp in any letter case
                ' switches the encoder, so Report.JPG is written as JPEG.
                Dim saveFormat As ImageFormat = ImageFormat.Png

                ' Determine the image format based on the file extension
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) OrElse filePath.EndsWith(".jpeg", StringComparison.OrdinalIgnoreCase) Then
                    saveFormat = ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    saveFormat = ImageFormat.Bmp
                End If

                capturedImage.Save(filePath, saveFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' Switches the filter area to a day range plus main location layout: the day boxes and
    ''' location combo with its refresh button are shown and moved, and the other listed filters are
    ''' hidden.
    ''' </summary>
    Private Sub RadioButton14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.CheckedChanged

        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStgroupcode.Visible = False
        LbLocationmain.Visible = True
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbPersonbegin.Visible = False
        LbPersonend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        LbLocationmain.Location = New Point(590, 79)

        LbStcodebegin.Visible = False
        LbStcodeend.Visible = False
        LbBrandcode.Visible = False

        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' The multi-code boxes are emptied as well as hidden.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False

        ComboStgroupcode.Visible = False
        ComboLocationmain.Visible = True
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Location = New Point(697, 76)

        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshStgroup.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(855, 74)
    End Sub
#End Region

End Class
