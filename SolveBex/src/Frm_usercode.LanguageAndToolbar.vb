' Loads localized captions and message texts for this user-code form from comma-separated files,
' applies the current user's stored permissions to the toolbar, and handles clearing, seeking and
' keyboard shortcuts. Database work goes through the shared myConn, myCmd, myAdapter and mySqldr
' objects, with myDatabasetype choosing OleDb (0), SqlClient (1) or MySQL (2) before each
' connection opens. The message strings that SetLanguage fills are used as the prefix of the error
' dialogs shown by CleckPermission and SetTempSeek. Seek results come back through the shared
' myFormParameterStrA value and are then loaded by ShowUsercode.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Drawing
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Drawing.Imaging
Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads StartupPath\Language\&lt;form name&gt;.ns one line at a time, splits each line on
    ''' commas, and passes the parts to a helper chosen by the first field.
    ''' </summary>
    Private Sub SetLanguage()
        Dim strfilename, strline, mValue() As String
        Dim mControl As String
        strfilename = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(strfilename) Then Exit Sub
        Using sr As StreamReader = File.OpenText(strfilename)
            ' The combo list is emptied once the file has opened, even if the file holds no CMB
            ' line.
            ComboPrguser.Items.Clear()
            strline = sr.ReadLine()
            Do While (Not strline Is Nothing)
                mValue = Split(strline, ",")
                mControl = Trim(mValue(0))
                If mControl = "LAB" Or mControl = "BTN" Or mControl = "CHB" Or mControl = "TOT" Or mControl = "GRB" Or mControl = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, mValue)
                End If
                If mControl = "RBT" Then ShowLangRadio(Me, TabControl, mValue)
                If mControl = "CMB" Then ShowLangCombo(Me, TabControl, mValue)
                If mControl = "FRM" Then ShowLangForm(Me, mValue)
                If mControl = "TST" Or mControl = "TSP" Then ShowLangToolStrip(Me, mValue)
                If mControl = "MSG" Then
                    ' For MSG lines the second field picks which message variable is set. For
                    ' example, "MSG,ERR,..." fills mErrorMsg from the whole split array.
                    If mValue(1) = "ADD" Then mAddMsg = ShowLangMSG(mValue(1), mValue)
                    If mValue(1) = "EDT" Then mEditMsg = ShowLangMSG(mValue(1), mValue)
                    If mValue(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mValue(1), mValue)
                    If mValue(1) = "WAN" Then mWarningMsg = ShowLangMSG(mValue(1), mValue)
                    If mValue(1) = "DUP" Then mDupMsg = ShowLangMSG(mValue(1), mValue)
                    If mValue(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mValue(1), mValue)
                    If mValue(1) = "ERR" Then mErrorMsg = ShowLangMSG(mValue(1), mValue)
                End If
                strline = sr.ReadLine()
                ' Trim of Nothing gives an empty string, so the loop ends at end of file and also
                ' at the first blank line. Lines after a blank line are never applied.
                If Trim(strline).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage, but reads the file with the FHD suffix, targets
    ''' TabControlFHD, and also sends GRD lines to the seek grid. MSG lines are not handled and the
    ''' combo is not cleared.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim mControl, strfilename, aryvar, stringVar As String
        Dim x As Integer
        x = 0
        stringVar = ""
        strfilename = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not File.Exists(strfilename) Then Exit Sub
        Using sr As StreamReader = File.OpenText(strfilename)
            aryvar = sr.ReadLine()
            Do While (Not aryvar Is Nothing)
                Dim strArray() As String = Split(aryvar, ",")
                mControl = Trim(strArray(0))
                If mControl = "LAB" Or mControl = "BTN" Or mControl = "CHB" Or mControl = "TOT" Or mControl = "GRB" Or mControl = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, strArray)
                End If
                If mControl = "RBT" Then ShowLangRadio(Me, TabControlFHD, strArray)
                If mControl = "CMB" Then ShowLangCombo(Me, TabControlFHD, strArray)
                If mControl = "FRM" Then ShowLangForm(Me, strArray)
                If mControl = "TST" Or mControl = "TSP" Then ShowLangToolStrip(Me, strArray)
                If mControl = "GRD" Then ShowLangGrid(Me, GridViewSeekUsercode, strArray)
                aryvar = sr.ReadLine()
                If Trim(aryvar).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Builds a connection and command for the configured provider. A myDatabasetype outside 0 to 2
    ''' leaves whatever objects were assigned before.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim sql As String = ""
        Dim mThisFormname As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mUserParam As String = "@Usercode"
            Dim mFormParam As String = "@Formname"
            ' OleDb binds parameters by position through "?", so the two AddWithValue calls below
            ' must stay in the same order as the placeholders: Usercode first, then Formname.
            If myDatabasetype = 0 Then
                mUserParam = "?"
                mFormParam = "?"
            End If
            sql = "Select * From Permission Where Usercode=" & mUserParam & " "
            sql = sql & "And Formname=" & mFormParam

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                ' Appending "" turns a Nothing user code into an empty string before it is bound.
                .Parameters.AddWithValue("@Usercode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", mThisFormname)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read. When no row exists, the m-flags keep their
            ' previous values and no toolbar button is changed.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                ' Flags are upper-cased, so "n" also denies. Any value other than N leaves the
                ' matching button enabled.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save is disabled only when both adding and editing are denied. For example,
                ' Canadd=N with Canedit=Y keeps Save enabled.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is queued on the form's message loop instead of being run inside this
                ' call, so the form shuts after the current handler finishes.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' The old image is disposed before the reference is dropped, which releases its GDI
        ' resources at once.
        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
        TxtUsercode.Text = ""
        TxtUsertitle.Text = ""
        TxtUsername.Text = ""
        TxtUsernickname.Text = ""
        TxtDepart.Text = ""
        TxtPositions.Text = ""
        TxtUseraddr1.Text = ""
        TxtUseraddr2.Text = ""
        TxtUsertel.Text = ""
        TxtUserfax.Text = ""
        TxtUsermail.Text = ""
        TxtUserwebsite.Text = ""
        ' Index 0 requires ComboPrguser to hold at least one item at this point.
        ComboPrguser.SelectedIndex = 0
        TxtPasswords.Text = ""
        mPathfile = ""
        TxtUsercode.Focus()
    End Sub
    ''' <summary>
    ''' Binds the seek grid to a Usercode query that filters on a fixed literal code. The grid gets
    ''' the table's columns, with rows only if some record carries that exact code.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim sql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sql = "Select * from Usercode Where Usercode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(sql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
            End Select
            Dim ds As DataSet = New DataSet
            myAdapter.Fill(ds, "Usercode")

            GridControlSeekUsercode.DataSource = ds.Tables("Usercode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally closes the connection after success as well. Closing an ADO.NET connection
            ' that is already closed does nothing.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' When a child control has focus, these shortcuts reach the form only if KeyPreview is
    ''' enabled.
    ''' </summary>
    Private Sub Frm_usercode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter and Down move focus forward by simulating Tab. Up sends Shift+Tab, because "+"
            ' means Shift in SendKeys.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            ' F5 and F6 call the same print routine, with mode letters "P" and "D".
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mPopup = New Frm_language
                ' In ORG sizing the popup is placed at the shared screen coordinates. In FHD
                ' sizing it is centered on the screen.
                If myFormSize = "ORG" Then mPopup.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then mPopup.StartPosition = FormStartPosition.CenterScreen
                mPopup.ShowDialog()
                mPopup.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_usercode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter as handled after KeyDown has already turned it into a Tab, so the key press
        ' is not processed again.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Expects a Byte array, and any other object type throws on the cast. Image.FromStream needs
    ''' its stream to stay open for the image's lifetime, so a Bitmap copy is returned and both the
    ''' stream and the temporary image can be disposed.
    ''' </summary>
    Private Shared Function ConvertToImage(ByVal imageObj As Object) As Image
        Dim imageBytes As Byte() = DirectCast(imageObj, Byte())
        Dim imageStream As MemoryStream = New MemoryStream(imageBytes)
        Using imageStream
            Using img As Image = Image.FromStream(imageStream)
                Return New Bitmap(img)
            End Using
        End Using
    End Function
    Private Sub TxtUsercode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUsercode.Leave
        ' Leaving the code box with any text, even spaces, looks up that code.
        If TxtUsercode.Text.Length > 0 Then ShowUsercode(TxtUsercode.Text)
    End Sub
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim frm As New Frm_seekusercode
        If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowDialog(Me)
        frm.Dispose()
        ' The seek dialog returns the chosen code in myFormParameterStrA. A blank or
        ' whitespace-only value means nothing is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then ShowUsercode(myFormParameterStrA)
    End Sub
End Class
