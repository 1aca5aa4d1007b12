' Builds a yearly payment chart and saves a picture of the form. GenChartPayment reads a year from
' TxtSaleyear and opens a fresh connection of the provider chosen by myDatabasetype. It then runs
' one summing query per month for branch myBranchNo and puts each month's total into its own chart
' series. The print button renders the whole form to a bitmap and writes it to a file the user
' picks. The connection and command are shared fields, replaced on every chart run.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.IO
Imports System.IO.IsolatedStorage
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns


Partial Public Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

#Region "ChartPayment"
    ''' <summary>
    ''' Series 0 to 11 of ChartPayment must already exist, because month index i is also used as the
    ''' series index.
    ''' </summary>
    Private Sub GenChartPayment()
        Dim dstemp, dstemp2 As DataSet
        Dim mSql As String
        Dim i As Integer
        Dim oledr As OleDbDataReader
        Dim sqldr As SqlDataReader
        Dim mysqlReader As MySqlDataReader
        Dim mDate1, mDate2 As Date
        Dim mReporttime As Integer
        Dim mYear1, mYear2 As Integer
        Dim mDaysInMonth As Integer
        Dim Months() As String
        Dim mShift_amount As Decimal
        Dim mParam As Object

        '---ตรวจสอบไม่ให้ค่าว่าง
        If Trim(TxtSaleyear.Text).Length = 0 Then
            ' With an empty year the chart keeps its previous points, and no connection is made.
            Exit Sub
        End If

        '---Check Database Type
        Select Case myDatabasetype
            ' The values 0, 1 and 2 select OleDb, SQL Server and MySQL objects. Any other value
            ' leaves myConn and myCmd as they were before the call.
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

        mSql = ""
        i = 0

        Cursor.Current = Cursors.WaitCursor

        Try
            '<-ต้องการการเชื่อมต่อ Database จาก Module->
            '----เปิดการใช้งาน database 
            With myConn
                ' The connection is closed first because a connection string cannot be assigned
                ' while it is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            '-----ข้อมูลเดือน
            mYear1 = CInt(TxtSaleyear.Text)
            ' A year that is not numeric makes CInt throw, and the Catch block below reports it.
            mYear2 = CInt(TxtSaleyear.Text)

            ' A year above 2500 is taken as Buddhist era, so 2567 becomes 2024.
            If mYear1 > 2500 Then
                mYear1 = mYear1 - 543
            End If

            If mYear2 > 2500 Then
                mYear2 = mYear2 - 543
            End If

            For i = 0 To 11
                mDate1 = Date.ParseExact("01" & "/" & (i + 1).ToString("00") & "/" & mYear1.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' DaysInMonth(2024, 2) gives 29 and DaysInMonth(2023, 2) gives 28, so mDate2
                ' always lands on the month's real last day.
                mDaysInMonth = DateTime.DaysInMonth(mYear2, (i + 1))
                If ((i + 1) = 2 AndAlso DateTime.IsLeapYear(mYear2)) Then
                    mDaysInMonth = 29
                End If
                ' For i = 1 and year 2024 the range runs from 01/02/2024 to 29/02/2024, both
                ' inclusive in the Between clause.
                mDate2 = Date.ParseExact(mDaysInMonth.ToString & "/" & (i + 1).ToString("00") & "/" & mYear2.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                mShift_amount = 0
                mSql = "Select Sum(Cashmoney) As Totalcash From View_cash "
                ' The date bounds are built into the SQL text through SeekDate. Only the branch is
                ' passed as a parameter.
                mSql = mSql & " Where Transday Between " & SeekDate(mDate1.Date) & " And " & SeekDate(mDate2.Date) & " "
                ' OleDb binds the placeholder "?" by position, so the parameter name set below
                ' matters only for the SqlClient and MySQL providers.
                If myDatabasetype = 0 Then
                    mSql = mSql & " And Cashstatus ='2' And BranchNo=? "
                Else
                    mSql = mSql & " And Cashstatus ='2' And BranchNo=@BranchNo "
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    ' The same command object is reused for every month, so without Clear each
                    ' pass would add another BranchNo parameter.
                    .Parameters.Clear()
                    mParam = .CreateParameter()
                    mParam.ParameterName = "@BranchNo"
                    mParam.Value = myBranchNo
                    .Parameters.Add(mParam)
                    mySqldr = .ExecuteReader
                End With
                ' A Sum query returns one row even when nothing matches, with a NULL total; that
                ' case leaves the month at 0.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalcash")) Then
                        mShift_amount = CDec(mySqldr.Item("Totalcash"))
                    Else
                        mShift_amount = 0
                    End If
                End If
                ' The reader must be closed before the next month's ExecuteReader runs on the same
                ' connection.
                mySqldr.Close()
                If myLanguage = "TH" Then
                    Months = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    Months = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                ' Each series ends up holding exactly one point, labelled with the Thai or English
                ' month abbreviation and valued at that month's total.
                Me.ChartPayment.Series(i).Points.Clear()
                CType(Me.ChartPayment.Series(i), DevExpress.XtraCharts.SeriesBase).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                CType(Me.ChartPayment.Series(i), DevExpress.XtraCharts.SeriesBase).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                Me.ChartPayment.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(Months(i), New Double() {Convert.ToDouble(mShift_amount)}))
            Next

            myConn.Close()

        Catch ex As Exception
            ' An error stops the loop, so months already drawn keep their new values and the later
            ' ones keep their old values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' The Finally block closes the connection and restores the cursor on both the success
            ' path and the error path.
            myConn.Close()
        End Try
    End Sub

#End Region

    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()

    End Sub
    ''' <summary>
    ''' The screen region is copied from the fixed screen point (129, 110), not from the form's own
    ''' location, at the size of the form.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As Form) As Bitmap
        ' Create an empty bitmap 
        Dim CapturedForm As New Bitmap(SomeForm.Width, SomeForm.Height)

        ' Create a new graphics object from the bitmap
        Using GraphicsObject As Graphics = Graphics.FromImage(CapturedForm)

            ' Populate the graphics object (draws a screenshot
            ' of the form onto the bitmap)
            GraphicsObject.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        ' Return the screenshot
        Return CapturedForm

    End Function
    ''' <summary>
    ''' DrawToBitmap renders the form itself, so windows lying on top of it do not appear in the
    ''' image.
    ''' </summary>
    Private Sub SaveCapturedFormImage()

        'DrawToBitmap
        Dim bitmap As Bitmap = New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Display a SaveFileDialog so the user can save the Image created from the form 
        Using Sfd As New SaveFileDialog()

            ' Set some FileDialog properties
            Sfd.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            Sfd.Title = "Save the Captured Form Image"
            ' With AddExtension set, a name typed without an extension gets ".png" appended and is
            ' saved as PNG.
            Sfd.DefaultExt = "png"
            Sfd.AddExtension = True

            ' Show the SaveFileDialog and check for the OK button
            If (Sfd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' Only a ".jpg" or ".bmp" ending, in any case, changes the format. Every other
                ' name is saved as PNG.
                Dim FileName As String = Sfd.FileName

                ' Set ImageFormat to Png
                Dim ImgFormat As Imaging.ImageFormat = Imaging.ImageFormat.Png

                ' Depending on the extension selected in the SaveFileDialog, change the 
                ' ImageFormat
                If (FileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase)) Then
                    ImgFormat = Imaging.ImageFormat.Jpeg

                ElseIf (FileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase)) Then
                    ImgFormat = Imaging.ImageFormat.Bmp

                End If

                ' Save the file to disk.  Use ImgFormat, as the user may
                ' have changed the type
                bitmap.Save(FileName, ImgFormat)

                ' Cancelling the dialog saves nothing and shows no message.
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        ' The bitmap is disposed on both paths, whether the dialog was accepted or cancelled.
        bitmap.Dispose()

    End Sub
End Class
