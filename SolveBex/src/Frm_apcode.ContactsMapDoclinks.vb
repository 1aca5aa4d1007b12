' Frm_apcode's handlers that the form's designer wires (BtnSeek ... RpApdoclinkpath),
' with PrintData and Seekmap, which its KeyDown and toolbar call: the same handlers as Frm_arcode's
' (Frm_arcode.PrintContactDoclink.vb, Frm_arcode.SmartCardSeekArcode.vb), over the supplier's tables Apcode, Apphone, Apcontact, Apdoclink.
Imports System.IO

Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintData("P") previews Rep_apcode.mrt, and any other argument opens it in the report
    ''' designer. Each path first checks its own permission flag: mCanprint for preview and
    ''' mCandesign for design. A value of "N" returns before any connection is made. The report is
    ''' fed four tables, all filtered on the supplier code in TxtApcode.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' Every call makes a new connection object for the matching provider: 0 OleDb, 1
        ' SqlClient, 2 MySql. Any other myDatabasetype leaves myConn as it already was.
        Select Case myDatabasetype

            Case Is = 0 'Access
                myConn = New System.Data.OleDb.OleDbConnection

            Case Is = 1 'SQL
                myConn = New System.Data.SqlClient.SqlConnection

            Case Is = 2 'MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection

        End Select

        '------------------------ Report Section --------------------------
        Dim mReport As New Stimulsoft.Report.StiReport
        Dim mPathRpt As String, mSQL As String, mParam As String

        mPathRpt = myReportPath & "\" & "Rep_apcode.mrt"

        mSQL = ""

        ' OleDb binds parameters by position with "?", while SqlClient and MySql bind by name. So
        ' mParam is both the placeholder in the SQL text and the name given to AddWithValue. With
        ' type 1 the phone query reads "Select * From Apphone Where Apcode=@Apcode"; with type 0
        ' it ends in "Apcode=?".
        mParam = "@Apcode"
        If myDatabasetype = 0 Then mParam = "?"

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn

                ' A connection's ConnectionString cannot be changed while it is open, so a
                ' connection left open is closed before the string is set.
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn 'Open Connection String

                .Open()

            End With

            Dim rsData As New DataSet

            ' The supplier and its phones, contacts and document links. Every query gets a fresh
            ' command, so the supplier code is bound again for each one. The table name given to
            ' Fill is the name under which RegData exposes the table to the report, so it has to
            ' match the data source names in Rep_apcode.mrt.
            For Each mTable As String In {"Apcode", "Apphone", "Apcontact", "Apdoclink"}
                mSQL = "Select * From " & mTable & " Where Apcode=" & mParam

                Select Case myDatabasetype

                    Case Is = 0 'Access
                        myAdapter = New System.Data.OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(mSQL, myConn)

                    Case Is = 1 'SQL
                        myAdapter = New System.Data.SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(mSQL, myConn)

                    Case Is = 2 'MySql
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn)
                End Select

                myAdapter.SelectCommand.Parameters.AddWithValue(mParam, TxtApcode.Text)
                myAdapter.Fill(rsData, mTable)
            Next

            ' Only the preview stops on an unknown supplier code. The designer opens even with
            ' empty tables, so the layout can still be edited.
            If mChkprintdata = "P" Then
                If rsData.Tables("Apcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message",
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            mReport.Load(mPathRpt)

            mReport.Compile()
            ' The company details and user name are written into the report's variables after
            ' Compile, on the compiled report that Show or Design then uses.
            mReport("Companyname") = myCompanyName
            mReport("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Printname") = myUserName

            mReport.RegData(rsData)

            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If

            myConn.Close()

        Catch ex As Exception

            MessageBox.Show(mErrorMsg & ex.Message, "Message",
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally

            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Close is called again here so the error path also releases the connection; closing
            ' an already closed connection does nothing.
            myConn.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Frm_seekapcode hands back its choice in the shared myFormParameterStrA, and a blank value
    ''' leaves the form as it was. With myFormSize "ORG" the dialog opens at the stored screen point
    ''' and with "FHD" it is centred; any other value keeps the dialog's own start position.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim ObjForm As New Frm_seekapcode

        If myFormSize = "ORG" Then
            ObjForm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            ObjForm.StartPosition = FormStartPosition.CenterScreen
        End If

        ObjForm.ShowDialog(Me)
        ObjForm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowApcode((myFormParameterStrA))
        End If

    End Sub

    ''' <summary>
    ''' mChkLoop is held False while rows are added and set True again only at the end. The second
    ''' AddNewRow ends the edit of the first new row, which keeps its blank cells. Deleting the
    ''' focused row then discards the second one, so the grid gains one blank contact.
    ''' </summary>
    Private Sub BtnAddcontact_Click(sender As Object, e As EventArgs) Handles BtnAddcontact.Click

        mChkLoop = False

        GridViewContact.AddNewRow()
        GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Apcontacttitle"), "")
        GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Apcontactname"), "")
        GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Apcontactposition"), "")
        GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Apcontactbirthday"), "")
        GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Apcontacttel"), "")
        GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Apcontactmail"), "")

        GridViewContact.AddNewRow()
        GridViewContact.DeleteRow(GridViewContact.FocusedRowHandle)

        mChkLoop = True

    End Sub

    Private Sub BtnRemovecontact_Click(sender As Object, e As EventArgs) Handles BtnRemovecontact.Click

        mChkLoop = False

        ' RowCount is checked so DeleteRow is never asked to remove a row from an empty grid.
        If GridViewContact.RowCount > 0 Then
            GridViewContact.DeleteRow(GridViewContact.FocusedRowHandle)
        End If

        mChkLoop = True

    End Sub

    Private Sub BtnOpenFile_Click(sender As Object, e As EventArgs) Handles BtnOpenFile.Click

        Dim mImagebyte As System.Byte()
        Dim mPicCaption As String

        OpenFileDialog.Filter = "Jpg files (*.jpg)|*.jpg|BitStp files(*.bmp)|*.bmp|Gif files(*.gif)|*.gif|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1

        Dim mOldPathfile As String = mPathfile
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then
            mPathfile = OpenFileDialog.FileName

            If mPathfile.Length > 0 Then
                Try
                    mImagebyte = File.ReadAllBytes(mPathfile)

                    ' 153600 bytes is 150 × 1024. A larger file asks whether to shrink it: OK
                    ' hands the path to AutosizeImage, and Cancel loads the file unchanged. mByte
                    ' is filled with the file's bytes only on the unchanged paths, so after a
                    ' resize this method leaves it as it found it.
                    If mImagebyte.Length > 153600 Then

                        mPicCaption = "Picture file is too big click ok for resize image ?"

                        If myLanguage = "TH" Then
                            mPicCaption = "แฟ้มรูปภาพมีขนาดใหญ่ ต้องการให้โปรแกรมลดขนาดโดยอัตโนมัติ ?"
                        End If

                        If MessageBox.Show(mPicCaption, "Message", MessageBoxButtons.OKCancel,
                            MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.OK Then
                            AutosizeImage(mPathfile, Picture, System.Windows.Forms.PictureBoxSizeMode.CenterImage)

                        Else
                            Dim mOldImage As System.Drawing.Image = Picture.Image
                            ' The MemoryStream is not disposed, because an image made by
                            ' Image.FromStream needs its stream for as long as the image lives.
                            ' The old image is disposed only after the PictureBox holds the new
                            ' one.
                            Picture.Image = System.Drawing.Image.FromStream(New MemoryStream(mImagebyte))
                            If mOldImage IsNot Nothing Then mOldImage.Dispose()

                            If Trim(mPathfile).Length > 0 Then
                                mByte = File.ReadAllBytes(mPathfile)
                            End If
                        End If

                    Else
                        Dim mOldImage As System.Drawing.Image = Picture.Image
                        Picture.Image = System.Drawing.Image.FromStream(New MemoryStream(mImagebyte))
                        If mOldImage IsNot Nothing Then mOldImage.Dispose()

                        If Trim(mPathfile).Length > 0 Then
                            mByte = File.ReadAllBytes(mPathfile)
                        End If

                    End If

                Catch ex As Exception
                    ' A file that is not a picture leaves the picture and its file as they were.
                    mPathfile = mOldPathfile
                    MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

        End If

        ' RpApdoclinkpath_ButtonClick decides on FileName length, so a path left here would be
        ' taken as its selection.
        OpenFileDialog.FileName = ""

    End Sub

    Private Sub BtnClearImg_Click(sender As Object, e As EventArgs) Handles BtnClearImg.Click

        ' With no picture there is nothing to ask about. Clearing empties both the PictureBox and
        ' mPathfile, so the picture path is blank as well.
        If Picture.Image Is Nothing Then
            Exit Sub
        Else
            If MessageBox.Show(mDeletePicture, "Message",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Picture.Image = Nothing
            mPathfile = ""
        End If

    End Sub

    Private Sub BtnSeekmap_Click(sender As Object, e As EventArgs) Handles BtnSeekMap.Click
        Seekmap()
    End Sub

    ''' <summary>
    ''' Builds a map query from the latitude and longitude text as typed, adding the supplier name
    ''' in parentheses as the pin label when there is one. For example, latitude 13.75, longitude
    ''' 100.5 and name ABC give "q=13.75,100.5(ABC)". Both coordinates must be non-blank; otherwise
    ''' the Thai interface searches for Thailand and any other language opens the plain map page.
    ''' </summary>
    Private Sub Seekmap()

        WebBrowser.Visible = True
        WebBrowser.ScriptErrorsSuppressed = True

        Dim mMapfile As String

        mMapfile = ""

        If Trim(TxtLatitude.Text).Length > 0 And Trim(TxtLongitude.Text).Length > 0 Then

            If Trim(TxtApname.Text).Length > 0 Then
                mMapfile = "http://maps.google.com/maps?q=" & TxtLatitude.Text & "," & TxtLongitude.Text & "(" & TxtApname.Text & ")"

            Else
                mMapfile = "http://maps.google.com/maps?q=" & TxtLatitude.Text & "," & TxtLongitude.Text & ""
            End If

        Else
            If myLanguage = "TH" Then
                mMapfile = "http://maps.google.com/maps?q=Thailand"
            Else
                mMapfile = "http://maps.google.com"

            End If

        End If

        Try
            WebBrowser.ScriptErrorsSuppressed = True
            WebBrowser.Navigate(mMapfile)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub BtnCopy_Click(sender As Object, e As EventArgs) Handles BtnCopy.Click
        TxtApdocaddr1.Text = TxtApaddr1.Text
        TxtApdocaddr2.Text = TxtApaddr2.Text
    End Sub

    Private Sub BtnRemovedoclink_Click(sender As Object, e As EventArgs) Handles BtnRemovedoclink.Click

        mChkLoop = False

        If GridViewApdoclink.RowCount > 0 Then
            GridViewApdoclink.DeleteRow(GridViewApdoclink.FocusedRowHandle)
        End If

        mChkLoop = True

    End Sub

    ''' <summary>
    ''' A new link row takes the grid's RowCount at that moment as its item number and the current
    ''' date and time as its day. The AddNewRow and DeleteRow pair then commits it, as in
    ''' BtnAddcontact_Click.
    ''' </summary>
    Private Sub BtnAdddoclink_Click(sender As Object, e As EventArgs) Handles BtnAdddoclink.Click
        mChkLoop = False

        GridViewApdoclink.AddNewRow()
        GridViewApdoclink.SetFocusedRowCellValue(GridViewApdoclink.Columns("Apdoclinkitem"), GridViewApdoclink.RowCount)
        GridViewApdoclink.SetFocusedRowCellValue(GridViewApdoclink.Columns("Apdoclinkday"), Date.Now)
        GridViewApdoclink.SetFocusedRowCellValue(GridViewApdoclink.Columns("Apdoclinkdes"), "")
        GridViewApdoclink.SetFocusedRowCellValue(GridViewApdoclink.Columns("Apdoclinkpath"), "")

        GridViewApdoclink.AddNewRow()
        GridViewApdoclink.DeleteRow(GridViewApdoclink.FocusedRowHandle)

        mChkLoop = True
    End Sub

    ''' <summary>
    ''' FileName is emptied before the dialog, so a cancelled dialog leaves it blank and the row is
    ''' not touched. The file name alone becomes the description only when the row has none, so a
    ''' typed description survives. The full path always goes into Apdoclinkpath.
    ''' </summary>
    Private Sub RpApdoclinkpath_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpApdoclinkpath.ButtonClick
        OpenFileDialog.Filter = "All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1

        OpenFileDialog.FileName = ""
        OpenFileDialog.ShowDialog()

        If OpenFileDialog.FileName.Length > 0 Then

            If Len(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkdes")) = 0 Then
                GridViewApdoclink.SetFocusedRowCellValue(GridViewApdoclink.Columns("Apdoclinkdes"), OpenFileDialog.SafeFileName)
            End If

            GridViewApdoclink.SetFocusedRowCellValue(GridViewApdoclink.Columns("Apdoclinkpath"), OpenFileDialog.FileName)

        End If
    End Sub

    Private Sub BtnOpenlinkfile_Click(sender As Object, e As EventArgs) Handles BtnOpenlinkfile.Click

        Try
            ' Process.Start hands the stored path to the shell, which opens it with the program
            ' associated with its type. A missing or unopenable file lands in the Catch.
            If Len(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath")) > 0 Then

                Process.Start(GridViewApdoclink.GetFocusedRowCellValue("Apdoclinkpath"))

            End If

        Catch ex As Exception

            MessageBox.Show(mErrorMsg & ex.Message, "Message",
            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' While either grid has focus KeyPreview is off, so the form does not receive the keys typed
    ''' into cells before the grid does. GridView_KeyDown gives the grids the same function keys
    ''' instead.
    ''' </summary>
    Private Sub GridViewContact_GotFocus(sender As Object, e As EventArgs) Handles GridViewContact.GotFocus, GridViewApdoclink.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridViewContact_LostFocus(sender As Object, e As EventArgs) Handles GridViewContact.LostFocus, GridViewApdoclink.LostFocus
        KeyPreview = True
    End Sub

    ''' <summary>
    ''' F2 save, F3 delete, F4 clear, F5 preview, F6 design, F9 close, F12 toggles the mode shown in
    ''' the title: one map for the three grids.
    ''' </summary>
    Private Sub GridView_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView.KeyDown, GridViewContact.KeyDown, GridViewApdoclink.KeyDown

        If e.KeyCode = Keys.F2 Then
            SaveData()

        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()

        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()

        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")

        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")

        ElseIf e.KeyCode = Keys.F9 Then
            Close()

        ElseIf e.KeyCode = Keys.F12 Then
            Text = SwitchMode(Text)

        End If

    End Sub

    ''' <summary>
    ''' Frm_webcam passes the saved picture's path back in myFormParameterStrA, which is emptied
    ''' after use so a later read does not pick it up. If Frm_webcam is already open no dialog is
    ''' shown, but a path already in the parameter is still loaded. Image.FromFile keeps the file
    ''' locked while the picture is shown.
    ''' </summary>
    Private Sub BtnWebcam_Click(sender As Object, e As EventArgs) Handles BtnWebcam.Click

        If CheckForm("Frm_webcam") = False Then  'Check for open form
            Dim ObjForm As New Frm_webcam
            ObjForm.ShowDialog()
        End If

        If Trim(myFormParameterStrA).Length > 0 Then
            Picture.Image = System.Drawing.Image.FromFile(myFormParameterStrA)
            mPathfile = myFormParameterStrA
            myFormParameterStrA = ""
        End If

    End Sub

    Private Sub BtnSeekAcccode_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekAcccode.Click
        ' The lookup opens only when myLinkaccount is not "0" and myAccStrConn is not "N"; the
        ' empty Then branch stands for the other case. myFormParameterStrB is set to 1 before the
        ' dialog opens, and a non-blank myFormParameterStrA afterwards becomes the account code.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
        Else
            myFormParameterStrB = 1
            Dim F As New Frm_seekaccsubcode
            If myFormSize = "ORG" Then
                F.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                F.StartPosition = FormStartPosition.CenterScreen
            End If
            F.ShowDialog(Me)
            F.Dispose()
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtAcccode.Text = myFormParameterStrA
            End If
        End If
    End Sub
End Class
