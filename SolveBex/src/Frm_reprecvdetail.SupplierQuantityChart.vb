' Builds a DevExpress chart of the five suppliers with the most received documents in one year,
' and saves a picture of the form. The chart routine picks a data provider from myDatabasetype (0
' OleDb, 1 SqlClient, 2 MySql) and reuses the shared myConn, myCmd, myAdapter and mySqldr fields.
' It counts Recvhead rows per Apcode for the year, looks up each supplier's name in Apcode, and
' gives each chart series one point. The print button renders the form to a bitmap and writes it
' to a file the user picks.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_reprecvdetail
    Inherits System.Windows.Forms.Form

    '--------------Error Message

#Region "ฟังก์ชัน"
    ''' <summary>
    ''' Returns at once when the year box is blank; any failure after the connection opens is shown
    ''' in a warning box instead of being thrown.
    ''' </summary>
    Private Sub GenChartQuanofTopfiveSuppliers()

        Dim mySr As String
        Dim myLoop As Integer

        Dim myDs As DataSet
        Dim mySeries As Series
        Dim myPoint As SeriesPoint

        Dim myBeginDate, myEndDate As Date
        Dim myNumberofLastmonth As Integer

        If Trim(TxtRecvyear.Text).Length = 0 Then Exit Sub

        ' Connection and command must share a provider, because the command is later bound to this
        ' connection to run the name lookups.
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

        mySr = ""
        myLoop = 0

        Cursor.Current = Cursors.WaitCursor

        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Dim myYearBegin, myYearEnd As Integer

            myYearBegin = CInt(TxtRecvyear.Text)
            myYearEnd = CInt(TxtRecvyear.Text)

            ' A year above 2500 is treated as a Buddhist-era year, so 2567 becomes 2024; the same
            ' test runs for both ends of the range.
            If myYearBegin > 2500 Then myYearBegin = myYearBegin - 543
            If myYearEnd > 2500 Then myYearEnd = myYearEnd - 543

            ' Parsing with the invariant culture and an explicit pattern keeps the day and month
            ' order fixed whatever the machine's locale.
            myBeginDate = Date.ParseExact("01/" & 1.ToString("00") & "/" & myYearBegin.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Gives the real last day of December, e.g. 31 for 2024, so the range ends on
            ' 31/12/2024.
            myNumberofLastmonth = DateTime.DaysInMonth(myYearEnd, 12)

            myEndDate = Date.ParseExact(myNumberofLastmonth.ToString & "/" & 12.ToString("00") & "/" & myYearEnd.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            Dim mySupplier() As String

            '=======================เตรียมข้อมูลสำหรับกราพ=========================
            mySr = "Select Apcode, Count(*) As Totaldoc From Recvhead "
            mySr = mySr & " Where Days Between " & SeekDate(myBeginDate.Date) & " And " & SeekDate(myEndDate.Date) & " "
            ' OleDb takes positional "?" markers while the other providers take named ones, so the
            ' single parameter added below fits either form.
            mySr = mySr & " And Buystatus ='X' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            mySr = mySr & " Group By Apcode Order By Totaldoc Desc"


            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySr, myConn)
            End Select

            ' Joining with an empty string turns a Nothing branch number into an empty string
            ' rather than a null parameter.
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)

            myDs = New DataSet
            myAdapter.Fill(myDs, "Recvhead")

            ' Names are stored by the same row index as the counts they label.
            ReDim mySupplier(myDs.Tables("Recvhead").Rows.Count)

            Dim Sers() As String = {"A", "B", "C", "D", "E"}

            ' Each series is renamed A to E and given one placeholder point named by its letter,
            ' so a slot with no supplier still shows something.
            For I As Integer = 0 To ChartTopfivequan.Series.Count - 1
                mySeries = ChartTopfivequan.Series(I)

                If I < Sers.Length Then
                    mySeries.Name = Sers(I)
                Else
                    mySeries.Name = "Unnamed"
                End If

                mySeries.Points.Clear()
                myPoint = New SeriesPoint(Sers(I))
                mySeries.Points.Add(myPoint)


            Next I

            For myLoop = 0 To myDs.Tables("Recvhead").Rows.Count - 1
                ' Rows arrive sorted by document count descending, so stopping after index 4 keeps
                ' the top five.
                If myLoop > 4 Then Exit For

                ' Runs once per kept supplier, on the connection that is already open.
                mySr = "Select * From Apcode Where Apcode = " & If(myDatabasetype = 0, "?", "@Apcode")

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Apcode", myDs.Tables("Recvhead").Rows(myLoop).Item("Apcode"))
                    mySqldr = .ExecuteReader
                End With

                ' Only the first matching row is read; when nothing matches, the label becomes
                ' "Empty" plus the index, e.g. "Empty3".
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Apcode")) Then
                        mySupplier(myLoop) = mySqldr.Item("Apname")
                    Else
                        mySupplier(myLoop) = "Empty" & CStr(myLoop)
                    End If
                Else
                    mySupplier(myLoop) = "Empty" & CStr(myLoop)
                End If

                ' The reader must be closed before the next pass runs another command on the same
                ' connection.
                mySqldr.Close()

                ' Series are picked by row position, so the chart needs at least as many series as
                ' the rows shown; the placeholder is cleared first.
                ChartTopfivequan.Series(myLoop).Points.Clear()
                ChartTopfivequan.Series(myLoop).ArgumentScaleType = ScaleType.Qualitative
                ChartTopfivequan.Series(myLoop).ValueScaleType = ScaleType.Numerical

                ' The point's argument is the supplier name and its single value is the document
                ' count as a Double.
                ChartTopfivequan.Series(myLoop).Points.Add(New SeriesPoint(mySupplier(myLoop), New Double() {CDbl(myDs.Tables("Recvhead").Rows(myLoop).Item("Totaldoc"))}))

            Next myLoop

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Leaving here still runs the Finally block.
            Exit Sub
        Finally
            ' Runs on both paths, so the cursor is always restored and the connection closed.
            Cursor.Current = Cursors.Default

            myConn.Close()
        End Try

    End Sub
#End Region

    Private Sub BtnPrintRecvyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintRecvyear.Click
        PrintData()
    End Sub
    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub
    ''' <summary>
    ''' Copies a screen area whose top-left is at screen point (129, 110), sized like the form, into
    ''' a new bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim image As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using g As Graphics = Graphics.FromImage(image)

            ' Copy the screen
            g.CopyFromScreen(New Point(129, 110), _
                             New Point(0, 0), _
                             SomeForm.Size)

        End Using

        Return image
    End Function

    Private Sub SaveCapturedFormImage()
        ' DrawToBitmap renders the form itself at its current size, whatever covers it on screen.
        Using bmp As New Bitmap(Me.Width, Me.Height)
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))

        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True
            ' Cancelling the dialog writes nothing and shows no message.
            If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim filePath As String = saveFileDialog.FileName
                Dim imageFormat As Imaging.ImageFormat = Imaging.ImageFormat.Png
                ' Only ".jpg" and ".bmp", in any case, pick another format; every other name is
                ' saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = Imaging.ImageFormat.Bmp
                End If
                bmp.Save(filePath, imageFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub
End Class
