' Builds a twelve-month chart of received totals for one year and saves a picture of the form to
' an image file. GenChartMonthlyrecv opens one connection, then runs one sum query per month and
' puts each result into its own chart series. It uses the shared myConn, myCmd and mySqldr
' objects, and each reader is closed before the next query runs on that connection. A radio-button
' handler swaps which filter inputs are shown.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Globalization
Partial Public Class Frm_reprecv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when the year box is blank. The series index equals the month index, so the
    ''' chart needs twelve series, and each series gets exactly one point.
    ''' </summary>
    Private Sub GenChartMonthlyrecv()
        Dim sqlStr As String
        Dim countrec As Integer
        Dim daymonth As Integer
        Dim reader As OleDb.OleDbDataReader
        Dim mysdr As SqlClient.SqlDataReader
        Dim myMySqldr As MySqlDataReader
        Dim mybegin As Date
        Dim myending As Date
        Dim Beginyear As Integer
        Dim Endyear As Integer
        Dim certnet As Decimal
        Dim mygrandtotal As Decimal
        Dim checkmonth() As String
        Dim i As Integer
        Dim msScrap As Exception
        If Trim(TxtRecvyear.Text).Length = 0 Then Exit Sub

        ' Picks the connection and command classes by myDatabasetype: 0 is OleDb, 1 is SQL Server
        ' and 2 is MySQL.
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
        sqlStr = ""
        countrec = 0

        Cursor.Current = Cursors.WaitCursor
        Try : With myConn
                ' The connection is closed first because a connection string cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open() : End With

            ' The text converts to Integer implicitly, and non-numeric text throws into the Catch
            ' below. Years above 2500 are read as Buddhist Era and shifted, so 2567 becomes 2024.
            Beginyear = TxtRecvyear.Text
            Endyear = TxtRecvyear.Text
            If Beginyear > 2500 Then Beginyear = Beginyear - 543
            If Endyear > 2500 Then Endyear = Endyear - 543

            For countrec = 0 To 11
                ' The first day of the month is built with the invariant culture, so parsing does
                ' not depend on the machine's regional settings.
                mybegin = Date.ParseExact("01/" & (countrec + 1).ToString("00") & "/" & Beginyear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                daymonth = DateTime.DaysInMonth(Endyear, countrec + 1)
                If countrec + 1 = 2 AndAlso DateTime.IsLeapYear(Endyear) Then daymonth = 29
                ' For month 2 of 2024, daymonth is 29, which gives 29/02/2024 as the end of the
                ' range.
                myending = Date.ParseExact(daymonth.ToString & "/" & (countrec + 1).ToString("00") & "/" & Endyear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                certnet = 0
                sqlStr = "Select Sum(Totalall) As Grandtotal From Recvhead "
                ' The range is inclusive at both ends. Only rows with Buystatus 'X' and the
                ' current branch are summed.
                sqlStr = sqlStr & " Where Days Between " & myModule.SeekDate(mybegin.Date) & " And " & myModule.SeekDate(myending.Date) & " "
                sqlStr = sqlStr & " And Buystatus ='X' And BranchNo='" & myBranchNo & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sqlStr
                    .Connection = myConn
                    ' Whatever the provider, the reader goes into mySqldr. It is closed below
                    ' before the next month's query, because the connection allows only one open
                    ' reader at a time.
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Sum gives NULL when no rows match. Nothing assigned to a Decimal is 0, so an
                    ' empty month is plotted as zero.
                    If Not IsDBNull(mySqldr.Item("Grandtotal")) Then certnet = mySqldr.Item("Grandtotal") Else certnet = Nothing
                End If
                mySqldr.Close()

                ' The labels depend on myLanguage, and countrec picks the current month's label.
                If myLanguage = "TH" Then
                    checkmonth = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", _
                                     "ธ.ค"}
                Else
                    checkmonth = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", _
                                     "Dec"}
                End If

                ' Points are cleared so that running the chart again replaces the old value
                ' instead of adding a second point.
                ChartMonthlyrecv.Series(countrec).Points.Clear()
                ChartMonthlyrecv.Series(countrec).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartMonthlyrecv.Series(countrec).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartMonthlyrecv.Series(countrec).Points.Add(New DevExpress.XtraCharts.SeriesPoint(checkmonth(countrec), New Double() {CDbl(certnet)}))
            Next
            myConn.Close()

        Catch Ex As Exception
            ' Any failure stops the remaining months. Finally still restores the cursor and closes
            ' the connection.
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()

        End Try
    End Sub

    Private Sub BtnPrintRecvyear_Click(sender As Object, e As EventArgs) Handles BtnPrintRecvyear.Click
        PrintData()

    End Sub
    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub
    ''' <summary>
    ''' Copies the screen area that starts at the fixed screen point (129,110), using the form's
    ''' size, no matter where the form actually sits.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim bmp As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using gr As Graphics = Graphics.FromImage(bmp)
            gr.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return bmp
    End Function


    ''' <summary>
    ''' DrawToBitmap renders the form's own controls, so windows lying over the form do not appear
    ''' in the image. The bitmap is disposed only after the save.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Create a Bitmap and draw the form on it
        Using formBitmap As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(formBitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Show a Save File Dialog to save the image
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' Cancelling the dialog skips both the save and the message.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' Get the selected file path
                Dim filePath As String = saveFileDialog.FileName

                ' Determine the image format based on the selected file's extension
                Dim format As ImageFormat = ImageFormat.Png
                ' The extension test ignores case; names ending in ".jpeg" are saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = ImageFormat.Bmp
                End If

                ' Save the Bitmap to the specified file path
                formBitmap.Save(filePath, format)

                ' Provide feedback to the user
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' Switches the filter panel to a layout with a date range and a main location at fixed
    ''' positions, and hides the multi-range, tax-type, buy-type and stock-range inputs. The handler
    ''' does not test Checked, so it runs the same way on both check and uncheck.
    ''' </summary>
    Private Sub RadioButton13_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 33)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 59)

        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbTaxtype.Visible = False
        LbBuytype.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False

        LbLocationmain.Visible = True
        LbLocationmain.Location = New Point(590, 85)

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 30)

        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 56)

        ' The hidden multi-range boxes are emptied so they keep no leftover text.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False

        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 82)

        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False

        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 80)
    End Sub


End Class
