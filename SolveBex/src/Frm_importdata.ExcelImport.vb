' Builds an Excel import screen from three category check boxes, a file picker and keyboard
' shortcuts. Each check box change or file pick first rebuilds the visible tabs through Showtab.
' The file pick then stores the chosen folder and file name in the shared path and fileN fields.
' ShowExcelData reads those fields, so a file must be picked before it loads anything. The
' mCheckselection flag is cleared on every rebuild and is set again only after Selectdata runs.
Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    Private Sub Showtab()
        Call SetTemp()
        ' Every page is removed first so that the adds below always rebuild the tab strip in a
        ' fixed order.
        TabControl.TabPages.Remove(TabPage1)
        TabControl.TabPages.Remove(TabPage2)
        TabControl.TabPages.Remove(TabPage2)
        TabControl.TabPages.Remove(TabPage3)
        TabControl.TabPages.Remove(TabPage4)
        TabControl.TabPages.Remove(TabPage5)
        TabControl.TabPages.Remove(TabPage6)
        TabControl.TabPages.Remove(TabPage7)
        TabControl.TabPages.Remove(TabPage8)
        TabControl.TabPages.Remove(TabPage9)
        TabControl.TabPages.Remove(TabPage10)
        TabControl.TabPages.Remove(TabPage11)
        TabControl.TabPages.Remove(TabPage12)
        TabControl.TabPages.Remove(TabPage13)
        ' Pages 1–4 go with ChbSt, 5–9 with ChbAr and 10–13 with ChbAp, always added in that
        ' order. With only ChbSt and ChbAp checked, the strip shows pages 1–4 then 10–13.
        If ChbSt.Checked = True Then
            TabControl.TabPages.Add(TabPage1)
            TabControl.TabPages.Add(TabPage2)
            TabControl.TabPages.Add(TabPage3)
            TabControl.TabPages.Add(TabPage4)
            If ChbAr.Checked = True Then
                TabControl.TabPages.Add(TabPage5)
                TabControl.TabPages.Add(TabPage6)
                TabControl.TabPages.Add(TabPage7)
                TabControl.TabPages.Add(TabPage8)
                TabControl.TabPages.Add(TabPage9)
            End If
            If ChbAp.Checked = True Then
                TabControl.TabPages.Add(TabPage10)
                TabControl.TabPages.Add(TabPage11)
                TabControl.TabPages.Add(TabPage12)
                TabControl.TabPages.Add(TabPage13)
            End If
        Else
            If ChbAr.Checked = True Then
                TabControl.TabPages.Add(TabPage5)
                TabControl.TabPages.Add(TabPage6)
                TabControl.TabPages.Add(TabPage7)
                TabControl.TabPages.Add(TabPage8)
                TabControl.TabPages.Add(TabPage9)
                If ChbAp.Checked = True Then
                    TabControl.TabPages.Add(TabPage10)
                    TabControl.TabPages.Add(TabPage11)
                    TabControl.TabPages.Add(TabPage12)
                    TabControl.TabPages.Add(TabPage13)
                End If
            Else
                If ChbAp.Checked = True Then
                    TabControl.TabPages.Add(TabPage10)
                    TabControl.TabPages.Add(TabPage11)
                    TabControl.TabPages.Add(TabPage12)
                    TabControl.TabPages.Add(TabPage13)
                End If
            End If
        End If
    End Sub

    Private Sub Frm_importdata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward and Up moves it back, by sending Tab or Shift+Tab to
        ' the focused control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            System.Windows.Forms.SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            ' The transfer log can only be read while the error label is showing.
            If LbError.Visible = True Then
                READTRANSFERLOG("P")
            End If
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myModule.myVersion <> "SS" Then
                ' The language form gets this form's name through the shared myFormParameterStrA
                ' field.
                myFormParameterStrA = Me.Name
                Dim F As New Frm_language
                If myFormSize = "ORG" Then
                    F.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    F.StartPosition = FormStartPosition.CenterScreen
                End If
                F.ShowDialog()
                ' ShowDialog does not dispose the form when it closes, so it is disposed here.
                F.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_importdata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Suppresses the Enter character so it is not passed on once KeyDown has already moved
        ' focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnFilePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFilePath.Click
        mCheckselection = False
        ' Tabs are rebuilt before the dialog opens. If the dialog is cancelled, ShowExcelData
        ' still runs with whatever TxtSelectcode already holds.
        Showtab()
        ImportExcelToDataTable()
        ShowExcelData()
    End Sub

    Private Sub ImportExcelToDataTable()
        Try
            Dim dlg As New System.Windows.Forms.OpenFileDialog()
            With dlg
                .Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Import data from Excel file"
            End With

            If dlg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim filename As String = dlg.FileName
                mNamedialog = filename
                fileN = ""
                ' Walks back from the last character until it reaches a backslash. For
                ' "C:\data\book.xlsx" this gives fileN "book.xlsx" and then path "C:\data\". If
                ' there is no backslash, fileN is the whole string and path is empty.
                For cutname As Integer = filename.Length - 1 To 0 Step -1
                    If filename.Substring(cutname, 1) <> "\" Then
                        fileN = filename.Substring(cutname, 1) & fileN
                    Else
                        Exit For
                    End If
                Next
                path = filename.Substring(0, filename.Length - fileN.Length)
                TxtSelectcode.Text = filename
                ' The box is locked after a successful pick and unlocked again only in the error
                ' branch below.
                TxtSelectcode.Enabled = False
            End If
        Catch except As Exception
            MessageBox.Show(mErrorMsg & except.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtSelectcode.Clear()
            TxtSelectcode.Enabled = True
        Finally
        End Try
    End Sub

    Private Sub ChbSt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChbSt.CheckedChanged
        Showtab()
        ' Changing any category invalidates loaded data, so Selectdata must run again before
        ' mCheckselection becomes True.
        mCheckselection = False
    End Sub

    Private Sub ChbAr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChbAr.CheckedChanged
        Showtab()
        mCheckselection = False
    End Sub

    Private Sub ChbAp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChbAp.CheckedChanged
        Showtab()
        mCheckselection = False
    End Sub

    Private Sub ShowExcelData()
        ' Loading requires at least one category and a non-empty selected file; otherwise only a
        ' message is shown and nothing changes.
        If ChbAp.Checked = False And ChbAr.Checked = False And ChbSt.Checked = False Then
            MessageBox.Show(mSelectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf TxtSelectcode.TextLength = 0 Then
            MessageBox.Show(mSelectdataMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            SetTemp()
            ' Uses the path and fileN fields from the last successful pick, not
            ' TxtSelectcode.Text.
            Selectdata(path, fileN)
            mCheckselection = True
            ' The completion and error indicators from any earlier run are hidden once new data is
            ' loaded.
            LbComplete.Visible = False
            LbError.Visible = False
            PictureError.Visible = False
            PictureOK.Visible = False
        End If
    End Sub
End Class
