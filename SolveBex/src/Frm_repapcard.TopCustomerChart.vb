' Builds a chart of the five Apcode values with the largest summed Totalcredit for one year, and
' lets the user save a picture of the form. GenChartTopcustomer checks the year box and opens the
' shared connection for the configured database type. It sums credits per Apcode for the whole
' calendar year, looks up each of the top rows' Apname with a parameterized query, and gives each
' one a single point on the matching chart series. The print button renders the form into a bitmap
' and writes it to a file chosen in a save dialog.
Imports Microsoft.Office.Interop
Imports System.IO
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports System.Globalization

Partial Public Class Frm_repapcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works through the form's shared myConn, myCmd, myAdapter and mySqldr fields, so the chart
    ''' must already hold a series for each ranked row it plots.
    ''' </summary>
    Private Sub GenChartTopcustomer()
        If Trim(TxtYear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim mSQL As String = ""
        Dim i As Integer = 0
        Dim mds As DataSet

        Select Case myDatabasetype
            Case DbType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DbType.SQLServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DbType.MySQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim startDate, endDate As Date
            Dim cnt, day As Integer
            ' A non-numeric year makes this conversion throw, which the Catch below turns into the
            ' error message.
            Dim pYear As Integer = TxtYear.Text
            Dim pYear2 As Integer = TxtYear.Text

            ' Years above 2500 are taken as Buddhist Era and shifted to Gregorian, so 2567 becomes
            ' 2024.
            If pYear > 2500 Then
                pYear -= 543
            End If
            If pYear2 > 2500 Then
                pYear2 -= 543
            End If

            ' ParseExact with the invariant culture keeps the dd/MM/yyyy text independent of
            ' system settings. For 2024, startDate is 01/01/2024 and endDate is 31/12/2024,
            ' because DaysInMonth for December gives 31.
            startDate = Date.ParseExact("01/" & 1.ToString("00") & "/" & pYear.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture)
            day = DateTime.DaysInMonth(pYear2, 12)
            endDate = Date.ParseExact(day.ToString & "/" & 12.ToString("00") & "/" & pYear2.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            mSQL = "Select SUM(Totalcredit) AS Totalcredits, Apcode From Apcard "
            ' BETWEEN includes both ends, and only rows with Status 'X' are counted. The
            ' descending order on the sum puts the largest Apcode first, so the first rows are the
            ' ranking.
            mSQL += " Where Days Between " & SeekDate(startDate.Date) & " And " & SeekDate(endDate.Date) & " "
            mSQL += " And  Status ='X' "
            mSQL += " Group by Apcode "
            mSQL += " ORDER BY SUM(Totalcredit) DESC "

            'Use DataAdapter to fill datatable
            Select Case myDatabasetype
                Case DbType.Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn)
                Case DbType.SQLServer
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn)
                Case DbType.MySQL
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
            End Select

            Dim ds As DataSet = New DataSet
            myAdapter.Fill(ds, "Apcard")

            i = 0
            ' Caps the plotted entries at five. With 3 groups, only series 0 to 2 get real data
            ' and the others keep their placeholder points.
            i = Math.Min(5, ds.Tables("Apcard").Rows.Count)

            ' VB sizes SecondArray(5) as six slots, 0 to 5, and only slots 0 to i-1 are filled.
            Dim SecondArray(5), pointName As String
            Dim pointNameArray As String() = {"A", "B", "C", "D", "E"}

            ' Resets every series to a name from A to E and to one placeholder point, so results
            ' from an earlier year do not linger.
            For j = 0 To ChartTopcustomer.Series.Count - 1
                Dim serie As DevExpress.XtraCharts.Series = ChartTopcustomer.Series(j)
                If j < pointNameArray.Length Then
                    serie.Name = pointNameArray(j)
                Else
                    serie.Name = "Unnamed"
                End If

                serie.Points.Clear()
                Dim sp As New SeriesPoint(pointNameArray(j))
                serie.Points.Add(sp)
            Next

            Dim paramHolder As String
            ' OleDb for Access binds parameters by position with "?", while the other providers
            ' match the named @Apcode.
            If myDatabasetype = DbType.Access Then
                paramHolder = "?"
            Else
                paramHolder = "@Apcode"
            End If

            For m = 0 To i - 1
                'SQL for Apcode
                mSQL = "Select * From Apcode Where Apcode = " & paramHolder

                'Use a data reader to get data from table
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myConn
                    .Parameters.Clear()
                    ' Late binding on Object lets one block fill a parameter for whichever
                    ' provider made myCmd.
                    Dim mParam As Object = .CreateParameter()
                    mParam.ParameterName = "@Apcode"
                    mParam.Value = ds.Tables("Apcard").Rows(m).Item("Apcode")
                    .Parameters.Add(mParam)
                    mySqldr = .ExecuteReader()
                End With
                ' The Read result is not checked. HasRows decides whether a match exists, and a
                ' missing row or a null Apname gives a label such as "Empty2" for m = 2.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    'Get Customer Name
                    If IsDBNull(mySqldr.Item("Apname")) = False Then
                        SecondArray(m) = mySqldr.Item("Apname")
                    Else
                        SecondArray(m) = "Empty" & m
                    End If
                Else
                    SecondArray(m) = "Empty" & m
                End If
                ' The reader must be closed before the next ExecuteReader on the same connection.
                mySqldr.Close()

                'Plot Data on chart
                ChartTopcustomer.Series(m).Points.Clear()
                ChartTopcustomer.Series(m).ArgumentScaleType = ScaleType.Qualitative
                ChartTopcustomer.Series(m).ValueScaleType = ScaleType.Numerical
                ' Replaces the placeholder with one point whose argument is the name and whose
                ' value is that Apcode's Totalcredits.
                ChartTopcustomer.Series(m).Points.Add(New SeriesPoint(SecondArray(m), New Double() {ds.Tables("Apcard").Rows(m).Item("Totalcredits")}))
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on both success and error, so the connection is never left open after this
            ' method.
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        PrintData()
    End Sub


    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies from the fixed screen point (129,110), not from the form's location, into a bitmap of
    ''' the form's size.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As System.Drawing.Bitmap
        Dim CapturedImage As Bitmap = New Bitmap(SomeForm.Width, SomeForm.Height)
        Using MyGraphics As Graphics = Graphics.FromImage(CapturedImage)
            MyGraphics.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return CapturedImage
    End Function

    Private Sub SaveCapturedFormImage()
        ' DrawToBitmap paints the form's own controls, so the result does not depend on where the
        ' form sits on screen. The Using block disposes the bitmap after saving.
        Using capturedImage As Bitmap = New Bitmap(Width, Height)
        Me.DrawToBitmap(capturedImage, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Save the image using a SaveFileDialog
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' Cancelling the dialog leaves nothing written and shows no message.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim imagePath As String = saveFileDialog.FileName
                ' Determine the image format based on the selected file extension
                Dim format As System.Drawing.Imaging.ImageFormat = Imaging.ImageFormat.Png
                ' The check ignores case, so ".JPG" is saved as JPEG; any other ending is saved as
                ' PNG.
                If imagePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf imagePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Bmp
                End If
                capturedImage.Save(imagePath, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
