' Fills and searches the customer (Arcode) form from three sources: a smart-card reader, the
' database and an account-code picker dialog. The smart-card button starts an external reader
' executable and arms a one-shot timer. When the timer fires, the code reads id.txt and the
' Img<taxid>.jpg photo from the startup folder into the form's fields and picture box, then looks
' up any existing Arcode row with that tax ID. Database access goes through the shared myConn,
' myCmd, myAdapter and mySqldr objects, rebuilt for the provider chosen by myDatabasetype. Photo
' bytes for saving are left in the shared mByte.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Management
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    Private Sub BtnSeekAcccode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekAcccode.Click
        ' Does nothing when account linking is off (myLinkaccount "0") or no account connection
        ' exists (myAccStrConn "N").
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
        Else
            ' The picker dialog talks to this form only through shared variables:
            ' myFormParameterStrB is set before it opens, and the chosen code comes back in
            ' myFormParameterStrA.
            myFormParameterStrB = 1
            Dim F As New Frm_seekaccsubcode
            ' "ORG" places the dialog at the stored screen coordinates, "FHD" centres it; any
            ' other value leaves the default position.
            If myFormSize = "ORG" Then
                F.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                F.StartPosition = FormStartPosition.CenterScreen
            End If
            F.ShowDialog(Me)
            F.Dispose()
            ' A blank result means the picker was closed without a choice, so the current code is
            ' kept.
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtAcccode.Text = myFormParameterStrA
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scales an image file to fit a 235 by 192 box without changing its aspect ratio and shows the
    ''' result in picBox. The bitmap's bytes are stored in mByte; a missing file just clears the
    ''' box. For example, 940 by 384 gives ratios 4 and 2, the larger one (4) is used, and the
    ''' result is 235 by 96.
    ''' </summary>
    Private Sub AutosizeImage(ByVal ImagePath As String, ByVal picBox As System.Windows.Forms.PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Try
            Dim ResizeRatio As Double
            picBox.Image = Nothing : picBox.SizeMode = pSizeMode
            If System.IO.File.Exists(ImagePath) Then
                Dim ImageToProcess As Bitmap = CType(Drawing.Image.FromFile(ImagePath), Bitmap)
                Dim ProcessedImage As Bitmap
                Dim TmpWidth As Double = ImageToProcess.Width / 235.0
                Dim TmpHeight As Double = ImageToProcess.Height / 192.0
                ' Only images larger than the box in either dimension are shrunk; smaller ones are
                ' redrawn at their own size and never enlarged.
                If TmpWidth > 1 Or TmpHeight > 1 Then
                    If TmpWidth > TmpHeight Then ResizeRatio = TmpWidth Else ResizeRatio = TmpHeight
                    ProcessedImage = New Bitmap(CInt(ImageToProcess.Width / ResizeRatio), CInt(ImageToProcess.Height / ResizeRatio))
                    ProcessedImage.SetResolution(ImageToProcess.HorizontalResolution, ImageToProcess.VerticalResolution)
                    Dim TmpGraphics As Graphics = Graphics.FromImage(ProcessedImage)
                    TmpGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    TmpGraphics.DrawImage(ImageToProcess, New Rectangle(0, 0, _
                                                                    CInt(ImageToProcess.Width / ResizeRatio), _
                                                                    CInt(ImageToProcess.Height / ResizeRatio)), _
                                                                    0, 0, ImageToProcess.Width, _
                                                                    ImageToProcess.Height, GraphicsUnit.Pixel)
                    TmpGraphics.Dispose()
                Else
                    ProcessedImage = New Bitmap(ImageToProcess.Width, ImageToProcess.Height)
                    ProcessedImage.SetResolution(ImageToProcess.HorizontalResolution, ImageToProcess.VerticalResolution)
                    Dim TmpGraphics As Graphics = Graphics.FromImage(ProcessedImage)
                    TmpGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    TmpGraphics.DrawImage(ImageToProcess, New Rectangle(0, 0, ImageToProcess.Width, ImageToProcess.Height), 0, 0, ImageToProcess.Width, ImageToProcess.Height, GraphicsUnit.Pixel)
                    TmpGraphics.Dispose()
                End If
                ' The source bitmap is disposed before anything else happens, which releases its
                ' hold on the file.
                ImageToProcess.Dispose()
                picBox.Image = ProcessedImage
                Dim ms As MemoryStream = New MemoryStream()
                ' mByte receives the BMP encoding of the resized bitmap, not the original JPEG
                ' bytes, so it can be larger than the file on disk.
                ProcessedImage.Save(ms, System.Drawing.Imaging.ImageFormat.Bmp)
                Dim PictureinByte As Byte() = ms.ToArray
                mByte = PictureinByte
                ms.Flush()
                ms.Dispose()
            Else
                picBox.Image = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub BtnSmartCard_Click(sender As System.Object, e As System.EventArgs) Handles BtnSmartCard.Click
        Try
            ' If the tax ID on screen matches the ID in the last id.txt, the card was already
            ' read, so the reader is not started again.
            If Trim(TxtArtaxid.Text).Length > 0 Then
                If Trim(TxtArtaxid.Text) = CheckLastNantionIDText() Then
                    Exit Sub
                End If
            End If
            Picture.Image = Nothing
            Dim myFileExecute As String = IO.Path.Combine(Application.StartupPath, "Prisarix Smart Card Reader.exe")
            Dim MyProcess As Process
            ' The reader runs as a separate process and is not waited on. Its output files are
            ' picked up later by TimerSmartcard after mySmartcardTime milliseconds.
            MyProcess = Process.Start(myFileExecute)
            TimerSmartcard.Interval = mySmartcardTime
            TimerSmartcard.Enabled = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    Private Sub TimerSmartcard_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSmartcard.Tick
        ' The timer is switched off first so each button press causes exactly one read, even if
        ' reading throws.
        TimerSmartcard.Enabled = False
        Try
            ReadTextNationID()
            ' The photo is loaded only when the read produced a tax ID, because the file name is
            ' built from it.
            If Trim(TxtArtaxid.Text).Length > 0 Then
                OpenImageNationIDFile()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Parses only the first line of id.txt as comma-separated fields: 0 tax ID, 1 title, 2 and 3
    ''' first and last name (joined with a space), 7 birthday, 8 sex as an integer combo index, 11
    ''' and 12 address lines. A first field of "Error" clears the fields instead.
    ''' </summary>
    Private Sub ReadTextNationID()
        Dim PathFileId As String = Application.StartupPath + "\id.txt"
        ' Unlike CheckLastNantionIDText, there is no existence check here; a missing file throws,
        ' and the timer handler reports it.
        Using Fileid As IO.StreamReader = IO.File.OpenText(PathFileId)
            Dim Linedata As String
            Dim Linedatasplit() As String
            Dim Perper As String
            Linedata = Fileid.ReadLine()
            Linedatasplit = Split(Linedata, ",")
            Perper = Trim(Linedatasplit(0))
            If Perper <> "Error" Then
                TxtArtaxid.Text = Trim(Linedatasplit(0))
                TxtArtitle.Text = Trim(Linedatasplit(1))
                TxtArname.Text = Trim(Linedatasplit(2)) & " " & Trim(Linedatasplit(3))
                TxtArbirthday.Text = Trim(Linedatasplit(7))
                TxtAraddr1.Text = Trim(Linedatasplit(11))
                TxtAraddr2.Text = Trim(Linedatasplit(12))
                ComboArsex.SelectedIndex = Int(Trim(Linedatasplit(8)))
                ' Once the card data is on screen, an existing customer with the same tax ID is
                ' searched for and, if found, shown.
                FindArtaxid(TxtArtaxid.Text)
            Else
                TxtArtaxid.Text = ""
                TxtArtitle.Text = ""
                TxtArname.Text = ""
                TxtAraddr1.Text = ""
                TxtAraddr2.Text = ""
                TxtArbirthday.Text = ""
                ComboArsex.SelectedIndex = 0
            End If
            Fileid.Close()
        End Using
    End Sub
    Private Sub OpenImageNationIDFile()
        ' The reader is expected to save the photo as Img<taxid>.jpg in the startup folder;
        ' nothing happens if that file does not exist.
        mPathfile = IO.Path.Combine(Application.StartupPath, "Img" + Trim(TxtArtaxid.Text) + ".jpg")
        Dim mfilesize As Byte()
        Dim mMessageFileMb As String
        If File.Exists(mPathfile) Then
            mfilesize = File.ReadAllBytes(mPathfile)
            mMessageFileMb = "Picture file is too big click ok for resize image ?"
            If myLanguage = "TH" Then
                mMessageFileMb = "แฟ้มรูปภาพมีขนาดใหญ่ ต้องการให้โปรแกรมลดขนาดโดยอัตโนมัติ ?"
            End If
            ' 153600 bytes is 150 × 1024. Above that, the user chooses between resizing through
            ' AutosizeImage and keeping the original bytes as they are.
            If mfilesize.Length > 153600 Then
                If MessageBox.Show(mMessageFileMb, "Message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                    AutosizeImage(mPathfile, Picture, PictureBoxSizeMode.CenterImage)
                Else
                    ' The picture is created from an in-memory copy of the bytes, so the file on
                    ' disk is not kept open.
                    Picture.Image = System.Drawing.Image.FromStream(New MemoryStream(mfilesize))
                    If Trim(mPathfile).Length > 0 Then
                        mByte = File.ReadAllBytes(mPathfile)
                    End If
                End If
            Else
                Picture.Image = System.Drawing.Image.FromStream(New MemoryStream(mfilesize))
                If Trim(mPathfile).Length > 0 Then
                    mByte = File.ReadAllBytes(mPathfile)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the trimmed first field of id.txt. It returns an empty string when the file is
    ''' missing or the reader wrote "Error".
    ''' </summary>
    Private Function CheckLastNantionIDText() As String
        Dim ntext As String = ""
        Dim PathFileId As String = Application.StartupPath + "\id.txt"
        If Not File.Exists(PathFileId) Then Return ntext
        Using Fileid As IO.StreamReader = IO.File.OpenText(PathFileId)
            Dim Linedata As String
            Dim Linedatasplit() As String
            Dim Perper As String
            Linedata = Fileid.ReadLine()
            Linedatasplit = Split(Linedata, ",")
            Perper = Trim(Linedatasplit(0))
            If Perper <> "Error" Then
                ntext = Perper
            End If
            Fileid.Close()
        End Using
        Return Trim(ntext)
    End Function
    Private Sub FindArtaxid(ByVal SeekCode As String)
        ' An empty tax ID skips the query entirely.
        If SeekCode.Length = 0 Then Exit Sub
        Select Case myDatabasetype
            ' 0 selects OleDb, 1 SQL Server and 2 MySQL; the same type code also picks the
            ' placeholder style below.
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam As String = "@Artaxid"
            ' OleDb binds parameters by position with "?", so the name passed to AddWithValue only
            ' matters for the SQL Server and MySQL providers.
            If myDatabasetype = 0 Then mParam = "?"
            mStr = "Select * From Arcode Where Artaxid=" & mParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.AddWithValue("@Artaxid", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mcode As String = ""
            ' Only the first matching row is used. With no match, mcode stays empty and the form
            ' is left as the card filled it.
            If mySqldr.HasRows = True Then
                mcode = mySqldr.Item("Arcode")
            End If
            mySqldr.Close()
            myConn.Close()
            If Trim(mcode).Length > 0 Then
                ShowArcode(mcode)
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is closed on failure too, because myConn is shared and the next
            ' lookup expects to reopen it.
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnOpenWeb_Click(sender As System.Object, e As System.EventArgs) Handles BtnOpenWeb.Click
        Me.WebBrowser.ScriptErrorsSuppressed = True
        Me.WebBrowser.Visible = False
        Dim Urgoogle As String = ""
        ' With both coordinates present the map opens on that point as a "lat,long" query.
        ' Otherwise a general maps page opens, using the Thai domain when the language is "TH".
        If Trim(TxtLatitude.Text).Length > 0 And Trim(TxtLongitude.Text).Length > 0 Then
            Urgoogle = "http://maps.google.com/maps?q=" & TxtLatitude.Text & "," & TxtLongitude.Text & ""
        Else
            If myLanguage = "TH" Then
                Urgoogle = "https://www.google.co.th/maps"
            Else
                Urgoogle = "http://maps.google.com"
            End If
        End If
        Try
            ' Passing a URL to Process.Start hands it to the system's default browser; the hidden
            ' WebBrowser control is not used for this.
            System.Diagnostics.Process.Start(Urgoogle)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub BtnSeekarcode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekarcode.Click
        SeekDataFHD()
    End Sub
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam1 As String = "@Seek1"
            Dim mParam2 As String = "@Seek2"
            If myDatabasetype = 0 Then mParam1 = "?" : mParam2 = "?"
            ' Two separate parameters are used even though both hold the same value, because
            ' OleDb's positional "?" markers each need their own binding.
            mStr = "Select * From Arcode Where Arcode Like " & mParam1 & " or Arname Like " & mParam2
            mStr = mStr & " Order by Arcode "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter : myAdapter.SelectCommand = New OleDbCommand(mStr, myConn)
                Case 1 : myAdapter = New SqlDataAdapter : myAdapter.SelectCommand = New SqlCommand(mStr, myConn)
                Case 2 : myAdapter = New MySqlDataAdapter : myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            ' The search text is wrapped in % so it matches anywhere in the code or name. An empty
            ' box becomes "%%", which lists every row whose code or name is not null.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek1", "%" & TxtSeekarcode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seek2", "%" & TxtSeekarcode.Text & "%")
            Dim Mydataset As New DataSet
            myAdapter.Fill(Mydataset, "Arcode")
            ' The grid binds to the new DataSet table, replacing any earlier results.
            GridControlSeekarcode.DataSource = Mydataset.Tables("Arcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The wait cursor is reset in Finally so it is restored on both success and error.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub GridViewSeekarcode_Click(sender As System.Object, e As System.EventArgs) Handles GridViewSeekarcode.Click
        ' Clicking an empty grid does nothing; otherwise the focused row's Arcode value is loaded
        ' into the form.
        If GridViewSeekarcode.RowCount > 0 Then
            Dim Mcode As String = GridViewSeekarcode.GetFocusedRowCellValue("Arcode")
            ShowArcode(Mcode)
        End If
    End Sub
    Private Sub BtnCleartext_Click(sender As System.Object, e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekarcode.Text = ""
    End Sub
End Class
