' Handles the stock-code form's grid shortcuts, its modal pickers, its stock-code search, image
' scaling and the card tab's layout. Pickers and dialogs pass values back through the shared
' myFormParameterStrA and myFormParameterStrB fields, which the caller reads after ShowDialog
' returns. A search fills GridControlSeekstcode through SeekDataFHD, and clicking a result row
' loads that stock code, its remaining quantity and its two card views in turn. AutosizeImage
' shrinks a picture to fit a 235 by 192 box and keeps its bytes in mByte.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each function key runs one form action: F2 save, F3 delete, F4 clear, F5 and F6 PrintData
    ''' with "P" or "D", F9 close, and F12 replaces the caption with what SwitchMode returns. The
    ''' tests are separate Ifs, so every key is checked against all of them.
    ''' </summary>
    Private Sub GridViewStcard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewStcard.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        ' Comparison binds tighter than And, so this reads as Control held and key equal to L. The
        ' language dialog only opens when myVersion is not "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                ' The form's name goes into the shared myFormParameterStrA before the dialog
                ' opens.
                myFormParameterStrA = Me.Name
                Dim mFrmlanguage As New Frm_language
                mFrmlanguage.Location = New Point(myScreenX, myScreenY)
                mFrmlanguage.ShowDialog()
                mFrmlanguage.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' With KeyPreview off, the form no longer receives key events ahead of this grid, so the
    ''' grid's own KeyDown handler takes the shortcuts. LostFocus turns it back on.
    ''' </summary>
    Private Sub GridViewStdoclink_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStdoclink.GotFocus
        Me.KeyPreview = False
    End Sub
    Private Sub GridViewStdoclink_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewStdoclink.LostFocus
        Me.KeyPreview = True
    End Sub
    ''' <summary>
    ''' Uses the same key map as GridViewStcard_KeyDown, so a change to one map needs the same
    ''' change in the other.
    ''' </summary>
    Private Sub GridViewStdoclink_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridViewStdoclink.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mFrmlanguage As New Frm_language
                mFrmlanguage.Location = New Point(myScreenX, myScreenY)
                mFrmlanguage.ShowDialog()
                mFrmlanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnWebcam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnWebcam.Click
        ' A new webcam dialog opens only when CheckForm returns False. The path check below runs
        ' in both cases.
        If CheckForm("Frm_webcam") = False Then
            Dim mfrmwebcam As New Frm_webcam
            mfrmwebcam.ShowDialog()
        End If
        ' A non-blank myFormParameterStrA is taken as an image file path. It is cleared after
        ' loading, so a later click does not load the same path again.
        If Trim(myFormParameterStrA).Length > 0 Then
            Picture.Image = Image.FromFile(myFormParameterStrA)
            mPathfile = myFormParameterStrA
            myFormParameterStrA = ""
        End If
    End Sub

    Private Sub BtnSeekSaleacc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekSaleacc.Click
        ' Nothing happens when myLinkaccount is "0" or myAccStrConn is "N". Of the remaining
        ' values, only "3" opens the picker.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Return
        End If
        If myLinkaccount = "3" Then
            ' The picker is opened with myFormParameterStrB set to 4. The buy-account button uses
            ' 5.
            myFormParameterStrB = 4
            Dim mFrmSeekAccsubcode As New Frm_seekaccsubcode
            mFrmSeekAccsubcode.Location = New Point(myScreenX, myScreenY)
            mFrmSeekAccsubcode.ShowDialog(Me)
            mFrmSeekAccsubcode.Dispose()
            ' Any non-blank value in myFormParameterStrA after the dialog closes is copied into
            ' TxtSaleacc. The field is not cleared here.
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtSaleacc.Text = myFormParameterStrA
            End If
        End If
    End Sub

    Private Sub BtnSeekBuyacc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekBuyacc.Click
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Return
        End If
        If myLinkaccount = "3" Then
            myFormParameterStrB = 5
            Dim mFrmSeekAccsubcode As New Frm_seekaccsubcode
            mFrmSeekAccsubcode.Location = New Point(myScreenX, myScreenY)
            mFrmSeekAccsubcode.ShowDialog(Me)
            mFrmSeekAccsubcode.Dispose()
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtBuyacc.Text = myFormParameterStrA
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scales an image down to fit inside 235 by 192 and keeps its aspect ratio. Smaller images are
    ''' copied at their own size and never enlarged. A missing file leaves the box empty. Any
    ''' exception is shown in a message box, and picBox.Image then stays Nothing if the failure came
    ''' before the assignment.
    ''' </summary>
    Private Sub AutosizeImage(ByVal ImagePath As String, ByVal picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Try
            Dim arrImage() As Byte
            Dim objstream As MemoryStream
            Dim fFactor, fx, fy As Double
            Dim gui As Graphics
            Dim bmpOriginal As Bitmap
            Dim bmpNew As Bitmap
            picBox.Image = Nothing
            picBox.SizeMode = pSizeMode
            If File.Exists(ImagePath) = True Then


                bmpOriginal = Bitmap.FromFile(ImagePath)

                ' fx and fy give how many times the image exceeds the box on each axis. The larger
                ' one becomes the factor, so both sides end up within the box. For example, 470 by
                ' 192 gives fx 2 and fy 1, which scales to 235 by 96.
                fx = bmpOriginal.Width / 235.0
                fy = bmpOriginal.Height / 192.0
                If fx > 1.0 Or fy > 1.0 Then

                    If fx > fy Then
                        fFactor = fx
                    Else
                        fFactor = fy
                    End If

                    bmpNew = New Bitmap(CInt(bmpOriginal.Width / fFactor), CInt(bmpOriginal.Height / fFactor))
                    bmpNew.SetResolution(bmpOriginal.HorizontalResolution, bmpOriginal.VerticalResolution)
                    gui = Graphics.FromImage(bmpNew)
                    gui.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    gui.DrawImage(bmpOriginal, New Rectangle(0, 0, bmpOriginal.Width / fFactor, bmpOriginal.Height / fFactor), 0, 0, bmpOriginal.Width, bmpOriginal.Height, GraphicsUnit.Pixel)
                    gui.Dispose()
                Else
                    ' Neither side exceeds the box here, so the image is redrawn into a same-size
                    ' bitmap at the original resolution.
                    bmpNew = New Bitmap(bmpOriginal.Width, bmpOriginal.Height)
                    bmpNew.SetResolution(bmpOriginal.HorizontalResolution, bmpOriginal.VerticalResolution)
                    gui = Graphics.FromImage(bmpNew)
                    gui.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    gui.DrawImage(bmpOriginal, New Rectangle(0, 0, bmpOriginal.Width, bmpOriginal.Height), 0, 0, bmpOriginal.Width, bmpOriginal.Height, GraphicsUnit.Pixel)
                    gui.Dispose()
                End If

                ' The source bitmap is disposed once it has been drawn, which releases the file
                ' that Bitmap.FromFile holds open. The picture box keeps only the new copy.
                bmpOriginal.Dispose()

                picBox.Image = bmpNew
                objstream = New MemoryStream
                ' mByte receives the resized image encoded as BMP, not the original file's bytes.
                bmpNew.Save(objstream, Drawing.Imaging.ImageFormat.Bmp)
                arrImage = objstream.ToArray
                mByte = arrImage
                objstream.Flush()
                objstream.Dispose()
            Else
                picBox.Image = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub BtnSeekstcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekstcode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Builds a connection for myDatabasetype 0 (OleDb), 1 (SQL Server) or 2 (MySQL). Any other
    ''' value keeps whatever myConn already holds. The search lists Stcodemain rows where Stcode or
    ''' Stdes contains the search text, ordered by Stcode.
    ''' </summary>
    Private Sub SeekDataFHD()
        Dim strsql As String = ""
        Dim mSeek As String
        Dim objreader As OleDb.OleDbDataReader
        Dim sqlreader As SqlClient.SqlDataReader
        Dim Mysqlreader As MySql.Data.MySqlClient.MySqlDataReader
        Dim I As Integer
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            Dim ds As DataSet
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The text is wrapped in % on both sides so it matches anywhere. An empty box gives
            ' "%%", which matches every non-null value.
            mSeek = "%" & TxtSeekstcode.Text & "%"
            If myDatabasetype = 0 Then
                strsql = "Select * From Stcodemain Where Stcode Like ? or Stdes Like ?"
            Else
                strsql = "Select * From Stcodemain Where Stcode Like @Seek or Stdes Like @Seek"
            End If
            strsql = strsql + " Order by Stcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim oleCmd As New OleDb.OleDbCommand(strsql, myConn)
                    ' OleDb binds ? placeholders by position, so the same value is added once for
                    ' each placeholder. The named providers below reuse one @Seek parameter for
                    ' both conditions.
                    oleCmd.Parameters.AddWithValue("@Seek1", mSeek)
                    oleCmd.Parameters.AddWithValue("@Seek2", mSeek)
                    myAdapter.SelectCommand = oleCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim sqlCmd As New SqlClient.SqlCommand(strsql, myConn)
                    sqlCmd.Parameters.AddWithValue("@Seek", mSeek)
                    myAdapter.SelectCommand = sqlCmd
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    Dim mysqlCmd As New MySql.Data.MySqlClient.MySqlCommand(strsql, myConn)
                    mysqlCmd.Parameters.AddWithValue("@Seek", mSeek)
                    myAdapter.SelectCommand = mysqlCmd
            End Select
            ds = New DataSet
            ' The filled table is named Stcodemain, and the grid is bound to that table by name.
            myAdapter.Fill(ds, "Stcodemain")
            GridControlSeekstcode.DataSource = ds.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The connection is closed on both the success and the error path. The cursor is reset
            ' in Finally whatever happens.
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekstcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekstcode.Click
        ' A click on an empty grid does nothing. After ShowStcode runs, the next three calls read
        ' TxtStcode.Text, and the remaining-quantity calculation also uses GetLocationcodeCard.
        If GridViewSeekstcode.RowCount > 0 Then
            ShowStcode(GridViewSeekstcode.GetFocusedRowCellValue("Stcode"))
            CalcStcoderemain(TxtStcode.Text, GetLocationcodeCard())
            SetStcard(TxtStcode.Text)
            SetStcardFIFO(TxtStcode.Text)
        End If
    End Sub

    Private Sub ComboCosttype_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCosttype.SelectedValueChanged
        ' Only the first character of the cost type text is tested. "4" sets SNtype to index 2 and
        ' Stminus to index 1, and any other value puts both back to index 0.
        If Mid(ComboCosttype.Text, 1, 1) = "4" Then
            ComboSNtype.SelectedIndex = 2
            ComboStminus.SelectedIndex = 1
        Else
            ComboSNtype.SelectedIndex = 0
            ComboStminus.SelectedIndex = 0
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekstcode.Text = ""
    End Sub

    Private Sub TabControl_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl.Selected
        ' Layout only changes when myFormSize is "FHD". On tab 1, TabControlFHD is hidden, the tab
        ' and card grid stretch to the form width less fixed margins, and four columns widen. Any
        ' other tab restores the fixed sizes and narrower columns.
        If TabControl.SelectedIndex = 1 Then
            If myFormSize = "FHD" Then
                TabControlFHD.Visible = False
                TabControl.Size = New Size(Me.Width - 15, 810)
                GridControlStcard.Size = New Size(Me.Width - 40, 677)
                GridViewStcard.Columns("Inseries").Width = 180
                GridViewStcard.Columns("Outseries").Width = 180
                GridViewStcard.Columns("Insumcost").Width = 120
                GridViewStcard.Columns("Outsumcost").Width = 120
            End If
        Else
            If myFormSize = "FHD" Then
                TabControlFHD.Visible = True
                GridControlStcard.Size = New Size(978, 677)
                TabControl.Size = New Size(1004, 810)
                GridViewStcard.Columns("Inseries").Width = 88
                GridViewStcard.Columns("Outseries").Width = 88
                GridViewStcard.Columns("Insumcost").Width = 75
                GridViewStcard.Columns("Outsumcost").Width = 75
            End If
        End If
    End Sub

End Class
