' Builds a top-five customer chart for one sale year and lets the user save an image of the form.
' GenChartTopcustomer opens the shared connection for the configured database type, then totals
' sale minus cost per customer code for that branch and year. Next it relabels and resets every
' chart series, then looks up each leading customer's name so that each series holds one point.
' The reader, command, adapter and connection are shared form fields, so each reader must close
' before the next query runs on the same connection.
Imports System.Globalization
Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form

    Private Sub GenChartTopcustomer()
        Dim mSql As String

        ' An empty year exits before any connection is made; non-numeric text fails later at CInt
        ' and is reported by the Catch block.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            Exit Sub
        End If

        ' Connection and command objects must match the database type, because the adapter and
        ' reader created later are bound to this connection.
        Select Case myDatabasetype
            Case enumDatabaseTypes.Dbase
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case enumDatabaseTypes.SQLServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case enumDatabaseTypes.MySQLServer
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSql = ""
        Dim mrecs As Integer

        Dim Bdate, Edate As Date
        Dim Byear, Eyear, epyear, CntLastday, CntArco, Series As Integer
        Dim lastcol As DevExpress.XtraCharts.SeriesPoint
        Dim lastser As DevExpress.XtraCharts.Series
        Dim CntJob As Integer

        CntArco = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn

                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()
            End With

            Byear = CInt(TxtSaleyear.Text)
            Eyear = CInt(TxtSaleyear.Text)

            ' A year above 2500 is shifted down by 543, so 2566 becomes 2023, while 2023 is left
            ' as it is.
            If Byear > 2500 Then
                Byear = Byear - 543
            End If
            If Eyear > 2500 Then
                Eyear = Eyear - 543
            End If

            ' The range spans the whole calendar year, 1 January to the last day of December,
            ' parsed with a fixed format so the culture cannot reorder day and month.
            Bdate = Date.ParseExact("01" & "/" & (1).ToString("00") & "/" & Byear.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture)

            CntLastday = Date.DaysInMonth(Eyear, 12)

            Edate = Date.ParseExact(CntLastday.ToString() & "/" & (12).ToString("00") & "/" & Eyear.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture)

            'Top Customer
            mSql = "Select SUM(Totalall) - SUM(Totalcost) AS TotalDifference, Arcode From Salehead "
            ' Only rows with status X in the current branch count; doubling apostrophes keeps a
            ' quote in the branch number from ending the SQL literal.
            mSql = mSql & " Where Salestatus ='X' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "

            mSql = mSql & " And Days Between " & SeekDate(Bdate.Date) & " And " & SeekDate(Edate.Date) & " "

            ' Descending profit order puts the biggest-margin customers first, so the first rows
            ' are the top ones.
            mSql = mSql & " Group by Arcode Order by TotalDifference DESC "

            Select Case myDatabasetype
                Case enumDatabaseTypes.Dbase
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case enumDatabaseTypes.SQLServer
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case enumDatabaseTypes.MySQLServer
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select

            Dim DsTopCus As New DataSet
            myAdapter.Fill(DsTopCus, "Salehead")

            mrecs = 0
            ' At most five customers are charted; with no matching sales, mrecs is 0 and the
            ' lookup loop does nothing.
            mrecs = Math.Min(5, DsTopCus.Tables("Salehead").Rows.Count)

            Dim mCusName(5), ArrSeries() As String

            ArrSeries = New String() {"A", "B", "C", "D", "E"}


            'Create Series
            For Series = 0 To ChartTopcustomer.Series.Count - 1

                lastser = ChartTopcustomer.Series(Series)

                If Series < ArrSeries.Length Then
                    lastser.Name = ArrSeries(Series)
                Else
                    lastser.Name = "Unnamed"
                End If

                lastser.Points.Clear()

                lastcol = New DevExpress.XtraCharts.SeriesPoint(ArrSeries(Series))

                lastser.Points.Add(lastcol)

            Next

            For CntArco = 0 To mrecs - 1

                ' The customer code comes from the grouped result row of the same rank, with its
                ' apostrophes doubled.
                mSql = "Select * From Arcode Where Arcode = '" & Replace(DsTopCus.Tables("Salehead").Rows(CntArco)("Arcode").ToString(), "'", "''") & "'"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                ' Read is called before HasRows is checked, so only the first matching customer
                ' row supplies the name.
                mySqldr.Read()

                ' A missing customer, or a null Arname, is labelled "Empty" plus its rank, such as
                ' "Empty2".
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Arname")) <> True Then
                        mCusName(CntArco) = mySqldr.Item("Arname")
                    Else
                        mCusName(CntArco) = "Empty" & CntArco
                    End If
                Else
                    mCusName(CntArco) = "Empty" & CntArco
                End If

                ' The reader must close here, because the next iteration runs another query on the
                ' same connection.
                mySqldr.Close()

                ' The placeholder point is replaced by one point whose argument is the customer
                ' name and whose value is that customer's profit.
                ChartTopcustomer.Series(CntArco).Points.Clear()

                ChartTopcustomer.Series(CntArco).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartTopcustomer.Series(CntArco).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical

                ChartTopcustomer.Series(CntArco).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mCusName(CntArco), CDbl(DsTopCus.Tables("Salehead").Rows(CntArco)("TotalDifference"))))

            Next

            myConn.Close()

            Exit Sub
        Catch ex As Exception
            ' Any failure, including a bad year or a query error, is shown with the shared error
            ' prefix instead of being raised.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            ' Finally runs after both Exit Sub paths, so the cursor is always reset and the
            ' connection closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPrintSaleyear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' Create a new bitmap
        Dim bmpDrawing As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using g As Graphics = Graphics.FromImage(bmpDrawing)
            ' Copies a screen region that starts at a fixed screen point, not at the form's own
            ' position, into a bitmap the size of the form.
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return bmpDrawing
    End Function

    ''' <summary>
    ''' DrawToBitmap renders the form itself, border included, so windows that overlap it do not
    ''' appear in the saved image.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Create a new bitmap
        Using bmpDrawing As New Bitmap(Me.Width, Me.Height)

        ' Draw to the internal bitmap of the Form itself
        Me.DrawToBitmap(bmpDrawing, New Rectangle(0, 0, Me.Width, Me.Height))
        Using sfd As New SaveFileDialog()
            sfd.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            sfd.Title = "Save the Captured Form Image"
            sfd.DefaultExt = "png"
            sfd.AddExtension = True

            ' If the dialog is cancelled, nothing is saved and the Using blocks still dispose the
            ' dialog and the bitmap.
            If sfd.ShowDialog() = DialogResult.OK Then
                ' Save the image
                Dim fileName As String = sfd.FileName
                Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png
                ' The check ignores case, so ".JPG" saves as JPEG; any other ending saves as PNG.
                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                bmpDrawing.Save(fileName, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
