' Fills the supplier form from a national ID card and lets the user search supplier records. A
' button starts an external card-reader program and then a one-shot timer. When the timer fires,
' the form reads the reader's comma-separated `id.txt` from the startup folder into the text
' boxes. It then looks up an existing supplier by that ID and loads `Img<id>.jpg` into the picture
' box, shrinking it if needed. Photo bytes are kept in `mByte`, and each database call builds
' `myConn`/`myCmd` for the provider chosen by `myDatabasetype` (0 OleDb, 1 SQL Server, 2 MySQL).
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Security.Cryptography
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Drawing.Point

'-- GridControl
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads an image file into `picBox` at no more than 235x192 pixels, keeping the aspect ratio,
    ''' and stores a BMP encoding of the shown bitmap in `mByte`. Any error is shown in a message
    ''' box instead of being thrown.
    ''' </summary>
    Private Sub AutosizeImage(ByVal ImagePath As String, ByVal picBox As PictureBox, Optional ByVal pSizeMode As System.Windows.Forms.PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Try
            picBox.Image = Nothing   '** Clear Picturebox Old Image
            picBox.SizeMode = pSizeMode   '*** PictureBox SizeMode

            If File.Exists(ImagePath) Then
                Dim oImage As Bitmap

                oImage = Image.FromFile(ImagePath)  '*Out Of Memory
                ' Each ratio is above 1 only when that side exceeds the box. For example, 470x192
                ' gives 2 and 1, so the larger ratio 2 wins and the result is 235x96. A 100x100
                ' image gives ratios under 1 and is copied at its own size.
                Dim ResizeRatioWidth As Double = oImage.Width / 235
                Dim ResizeRatioHeight As Double = oImage.Height / 192
                Dim NewBitmap As Bitmap, g As System.Drawing.Graphics
                If ResizeRatioWidth > 1 Or ResizeRatioHeight > 1 Then
                    Dim ResizeRatio As Double
                    If ResizeRatioWidth > ResizeRatioHeight Then
                        ResizeRatio = ResizeRatioWidth
                    Else
                        ResizeRatio = ResizeRatioHeight
                    End If
                    '** Create New Bitmap resize
                    NewBitmap = New Bitmap(CInt(oImage.Width / ResizeRatio), _
                              CInt(oImage.Height / ResizeRatio))
                    ' Copying the DPI keeps the new bitmap's physical size consistent with the
                    ' source when it is drawn or saved.
                    NewBitmap.SetResolution(oImage.HorizontalResolution, _
                              oImage.VerticalResolution)

                    '** Draw Image to NewBitmap
                    g = Graphics.FromImage(NewBitmap)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic

                    g.DrawImage(oImage, _
                    New Rectangle(0, 0, _
                                  CInt(oImage.Width / ResizeRatio), _
                                  CInt(oImage.Height / ResizeRatio)), _
                                  0, 0, oImage.Width, oImage.Height, _
                                  GraphicsUnit.Pixel)
                    g.Dispose()
                Else
                    '** Create New Bitmap Not Resize
                    NewBitmap = New Bitmap(oImage.Width, oImage.Height)
                    NewBitmap.SetResolution(oImage.HorizontalResolution, _
                              oImage.VerticalResolution)

                    '** Draw Image to NewBitmap
                    g = Graphics.FromImage(NewBitmap)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic

                    g.DrawImage(oImage, New Rectangle(0, 0, oImage.Width, oImage.Height), _
                                         0, 0, oImage.Width, oImage.Height, _
                                         GraphicsUnit.Pixel)
                    g.Dispose()
                End If
                ' The source is drawn into a separate bitmap and then disposed, so the file opened
                ' by `Image.FromFile` is no longer held once the copy is shown.
                oImage.Dispose()

                picBox.Image = NewBitmap   '***  Show  Image

                Dim mStream As New MemoryStream
                Dim arrImage() As Byte
                ' `mByte` receives BMP bytes, not the original JPEG bytes, whenever this path is
                ' taken.
                NewBitmap.Save(mStream, System.Drawing.Imaging.ImageFormat.Bmp)
                arrImage = mStream.ToArray()
                mByte = arrImage
                mStream.Flush()
                mStream.Dispose()
                '---------------

            Else
                picBox.Image = Nothing   '** Clear Picturebox 
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes each button click produce exactly one read attempt. Any
    ''' failure in parsing or loading, such as a missing `id.txt` or too few fields, ends up in the
    ''' Catch below.
    ''' </summary>
    Private Sub TimerSmartcard_Tick(sender As Object, e As EventArgs) Handles TimerSmartcard.Tick
        TimerSmartcard.Enabled = False
        Try
            ReadTextNationID()
            '----- Open Picture
            If Trim(TxtAptaxid.Text).Length > 0 Then
                OpenImageNationIDFile()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        '---------------
    End Sub

    ''' <summary>
    ''' Parses only the first line of `id.txt`. By field index: 0 is the ID, 1 the title, 2 and 3
    ''' the first and last name, 7 the birthday, 8 the sex index, and 11 and 12 the address lines. A
    ''' line with fewer than 13 fields throws an index error to the caller.
    ''' </summary>
    Private Sub ReadTextNationID()
        Dim mPathfileFrom As String = Application.StartupPath & "\id.txt"
        Dim FILE_NAME As StreamReader = File.OpenText(mPathfileFrom)
        Dim rdTxt, s As String
        Using FILE_NAME
            rdTxt = FILE_NAME.ReadLine()
            Dim readF() As String = Split(rdTxt, ",")
            s = Trim(readF(0))
            ' The reader writes "Error" as the first field when it could not read a card; in that
            ' case the form fields are cleared instead.
            If s <> "Error" Then
                TxtAptaxid.Text = Trim(readF(0))
                TxtAptitle.Text = Trim(readF(1))
                TxtApname.Text = Trim(readF(2)) & " " & Trim(readF(3))
                TxtApbirthday.Text = Trim(readF(7))
                TxtApaddr1.Text = Trim(readF(11))
                TxtApaddr2.Text = Trim(readF(12))
                ' Field 8 must be numeric and within the combo's item range, or the assignment
                ' throws.
                ComboApsex.SelectedIndex = Int(Trim(readF(8)))
                ' Called after the text boxes are filled, so a matching database record then
                ' overrides the card data through `ShowApcode`.
                FindAptaxid(TxtAptaxid.Text)
            Else
                TxtAptaxid.Text = ""
                TxtAptitle.Text = ""
                TxtApname.Text = ""
                TxtApaddr1.Text = ""
                TxtApaddr2.Text = ""
                ComboApsex.SelectedIndex = 0
            End If
            FILE_NAME.Close()
        End Using

    End Sub

    Private Sub OpenImageNationIDFile()
        ' The photo file name is "Img" plus the trimmed ID plus ".jpg", in the startup folder.
        mPathfile = IO.Path.Combine(Application.StartupPath, "Img" & Trim(TxtAptaxid.Text) & ".jpg")
        If File.Exists(mPathfile) Then
            Dim ImgData As Byte()
            ImgData = File.ReadAllBytes(mPathfile)
            '----- Resize picture file past 150 kb
            Dim mMsg As String = "Picture file is too big click ok for resize image ?"
            If myLanguage = "TH" Then
                mMsg = "แฟ้มรูปภาพมีขนาดใหญ่ ต้องการให้โปรแกรมลดขนาดโดยอัตโนมัติ ?"
            End If
            ' 153600 bytes is 150 KB. Larger files ask the user whether to shrink the picture to
            ' fit the box.
            If ImgData.Length > 153600 Then
                If (MessageBox.Show(mMsg, "Message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK) Then
                    AutosizeImage(mPathfile, Picture, PictureBoxSizeMode.CenterImage)
                Else
                    ' The MemoryStream is deliberately left open, since GDI+ needs the stream for
                    ' as long as an image loaded from it is used. Here `mByte` holds the unchanged
                    ' file bytes.
                    Picture.Image = Image.FromStream(New MemoryStream(ImgData))
                    If Trim(mPathfile).Length > 0 Then
                        mByte = File.ReadAllBytes(mPathfile)
                    End If
                End If
            Else
                Picture.Image = Image.FromStream(New MemoryStream(ImgData))
                If Trim(mPathfile).Length > 0 Then
                    mByte = File.ReadAllBytes(mPathfile)
                End If
            End If
            '--------------
        End If
    End Sub

    ''' <summary>
    ''' Returns the trimmed ID from the first line of `id.txt`. It returns an empty string when the
    ''' file is missing or the reader wrote "Error".
    ''' </summary>
    Private Function CheckLastNantionIDText() As String
        Dim s As String = ""
        Dim mPathfileFrom As String = Application.StartupPath & "\id.txt"
        If Not File.Exists(mPathfileFrom) Then Return s
        Dim FILE_NAME As StreamReader = File.OpenText(mPathfileFrom)
        Dim rdTxt, ss As String
        Using FILE_NAME
            rdTxt = FILE_NAME.ReadLine()
            Dim readF() As String = Split(rdTxt, ",")
            ss = Trim(readF(0))
            If ss <> "Error" Then
                s = ss
            End If
            FILE_NAME.Close()
        End Using
        Return Trim(s)
    End Function

    ''' <summary>
    ''' Looks up a supplier by tax ID and, if one is found, shows the first match's Apcode through
    ''' `ShowApcode`. An empty ID does nothing.
    ''' </summary>
    Private Sub FindAptaxid(ByVal SeekCode As String)
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
        '--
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

        '--
        Dim sql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParamName As String = "@Aptaxid"
            ' OleDb binds parameters by position, so the "?" placeholder takes the value added
            ' below even though that value is named "@Aptaxid".
            If myDatabasetype = 0 Then mParamName = "?"
            sql = "Select * From Apcode Where Aptaxid=" & mParamName
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Parameters.AddWithValue("@Aptaxid", SeekCode)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' `HasRows` is true when the query returned any row, so a missing match leaves `ck`
            ' empty and nothing is shown.
            mySqldr.Read()
            Dim ck As String = ""
            If mySqldr.HasRows = True Then ck = CStr(mySqldr.Item("Apcode"))

            mySqldr.Close() : myConn.Close()
            '--
            If Trim(ck).Length > 0 Then
                ShowApcode(ck)
            End If

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
        '--
    End Sub

    ''' <summary>
    ''' Skips reading again when the form already shows the ID in the latest `id.txt`. Otherwise it
    ''' clears the photo, launches the reader program, and starts the timer so `id.txt` is read
    ''' `mySmartcardTime` milliseconds later.
    ''' </summary>
    Private Sub BtnSmartCard_Click(sender As Object, e As EventArgs) Handles BtnSmartCard.Click
        Try
            If Trim(TxtAptaxid.Text).Length > 0 Then
                If Trim(TxtAptaxid.Text) = CheckLastNantionIDText() Then
                    Return
                End If
            End If

            Picture.Image = Nothing
            '-----
            Dim mPathfileFrom As String = IO.Path.Combine(Application.StartupPath, "Prisarix Smart Card Reader.exe")
            '-----
            Call Process.Start(mPathfileFrom)
            TimerSmartcard.Interval = mySmartcardTime
            TimerSmartcard.Enabled = True
            '------------------
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a map in the default browser. With both coordinates it builds a query for
    ''' "latitude,longitude"; otherwise it opens the maps home page, using the Thai regional site
    ''' when the language is "TH". The embedded WebBrowser control is only hidden.
    ''' </summary>
    Private Sub BtnOpenWeb_Click(sender As Object, e As EventArgs) Handles BtnOpenWeb.Click
        WebBrowser.ScriptErrorsSuppressed = True
        WebBrowser.Visible = False
        Dim mBrowser As String = ""
        If Trim(TxtLatitude.Text).Length > 0 And Trim(TxtLongitude.Text).Length > 0 Then
            mBrowser = "http://maps.google.com/maps?q=" & TxtLatitude.Text & "," & TxtLongitude.Text & ""
        Else
            If myLanguage = "TH" Then
                mBrowser = "https://www.google.co.th/maps"
            Else
                mBrowser = "http://maps.google.com"
            End If
        End If
        Try
            Process.Start(mBrowser)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnSeekstcode_Click(sender As Object, e As EventArgs) Handles BtnSeekstcode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Fills the search grid with suppliers whose Apcode or Apname contains the search text,
    ''' ordered by Apcode.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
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
        '--
        Dim s As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParamName1 As String = "@Seek1"
            Dim mParamName2 As String = "@Seek2"
            ' OleDb binds the two "?" markers in order, so `@Seek1` fills the Apcode test and
            ' `@Seek2` fills the Apname test.
            If myDatabasetype = 0 Then
                mParamName1 = "?"
                mParamName2 = "?"
            End If
            Dim mySql As String = "Select * From Apcode Where Apcode Like " & mParamName1 & " or Apname Like " & mParamName2
            s = mySql
            '----------------
            Dim mySqlBy As String = " Order by Apcode "
            s = s & mySqlBy
            '----------------
            Dim mDataset As New DataSet

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(s, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(s, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(s, myConn)
            End Select
            ' Wrapping the text in % makes a contains-match, so empty search text matches every
            ' row whose Apcode or Apname is not null.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekapcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekapcode.Text & "%")
            myAdapter.Fill(mDataset, "Apcode")
            GridControlSeekapcode.DataSource = mDataset.Tables("Apcode")
            myConn.Close()
            '--

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
        '--
    End Sub

    ''' <summary>
    ''' Clicking the grid loads the focused row's supplier into the form. An empty grid is ignored.
    ''' </summary>
    Private Sub GridControlSeekapcode_Click(sender As Object, e As EventArgs) Handles GridControlSeekapcode.Click
        With Me.GridViewSeekapcode
            If .RowCount > 0 Then
                ShowApcode(.GetFocusedRowCellValue("Apcode"))
            End If
        End With
    End Sub

    Private Sub BtnCleartext_Click(sender As Object, e As EventArgs) Handles BtnCleartext.Click
        TxtSeekapcode.Text = ""
    End Sub

End Class
