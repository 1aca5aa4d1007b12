' Lets the user pick items by stock-code range and stock group, and shows each matching item whose
' Costtype is "1" with its current standard cost. It then computes a new cost from a percentage or
' an amount, up or down, or from a fixed price, and writes the new costs back to Stcodemain in one
' transaction. Load applies language text, checks permissions, sizes the layout and calls
' ClearText, which loads the group list and an empty grid. Changing the filter reloads the grid
' through ShowStcode, BtnCalc fills Adjstdcost through CalcCost, and Save runs EditData. Each
' database method first creates a new connection and command for myDatabasetype: 0 OleDb, 1
' SqlClient, 2 MySQL.
Imports VB = Microsoft.VisualBasic
Public Class Frm_adjuststdcost
    ''' <summary>
    ''' Permission flags stay "Y" unless CleckPermission reads "N" for the current user and this
    ''' form; mCanadd also gates the F2 save key in the grid.
    ''' </summary>
    Dim mCanopen As String = "Y"
    Dim mCanadd As String = "Y"
    ''' <summary>
    ''' These message texts are defaults, and SetLanguage replaces each one from a MSG line of the
    ''' language file. mErrorMsg is prefixed to exception messages and mAddMsg confirms a save.
    ''' mWarningMsg reports an empty grid, mWarningMsg2 confirms a calculation, and mWarningMsg3 and
    ''' mWarningMsg4 report that a calculation or a save finished.
    ''' </summary>
    Dim mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Dim mAddMsg As String = "ต้องการบันทึกข้อมูลนี้หรือไม่ ? "
    Dim mWarningMsg As String = "ไม่สามารถประมวลผลได้ โปรดตรวจสอบ !"
    Dim mWarningMsg2 As String = "ต้องการประมวลผลราคาครั้งนี้หรือไม่ ?"
    Dim mWarningMsg3 As String = "ประมวลผลราคาต้นทุนเสร็จสิ้น"
    Dim mWarningMsg4 As String = "บันทึกการปรับราคาต้นทุนเสร็จสิ้น"

    ''' <summary>
    ''' The order matters. ClearText runs last because it selects index 0 in combos that SetLanguage
    ''' may have cleared and refilled. CleckPermission runs before any data is loaded and may queue
    ''' the form's close.
    ''' </summary>
    Private Sub Frm_adjuststdcost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        CleckPermission()
        Formsizemode()
        ClearText()
    End Sub
    Private Sub Formsizemode()
        ' ORG and FHD are the two layouts; any other myFormSize value keeps the designer sizes.
        ' Only FHD shows the side search tab, so only FHD loads its own language file and binds
        ' the search grid.
        If myFormSize = "ORG" Then
            Me.Size = New Size(1020, 615)
            GridControl.Size = New Size(975, 396)
            ProgressBar.Location = New Point(13, 493)
            TabControlFHD.Visible = False
        End If
        If myFormSize = "FHD" Then
            Me.Size = New Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New Size(975, 671)
            ProgressBar.Location = New Point(13, 768)
            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    Private Sub SetLanguage()
        Dim mStr As String
        ' The language file sits under the startup folder and is named after the form; without it
        ' the designer texts and the default messages stay.
        mStr = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(mStr) Then
            Exit Sub
        End If
        ' Both combos are emptied before reading so that CMB lines can fill them; ClearText later
        ' selects index 0, which needs at least one item in each.
        ComboAdjprice.Items.Clear()
        ComboStdcost.Items.Clear()
        Using mFs As IO.StreamReader = IO.File.OpenText(mStr)
            Dim ReadString As String
            ReadString = mFs.ReadLine()
            Do Until ReadString Is Nothing
                Dim ShowString As String()
                Dim BaseString As String
                ' Each line is comma separated. The first field is a tag for the kind of control
                ' or for MSG, and the whole split line is passed to the helper for that kind.
                ' Lines with any other tag are ignored.
                ShowString = Split(ReadString, ",")
                BaseString = Trim(ShowString(0))
                If BaseString = "LAB" Or BaseString = "BTN" Or BaseString = "CHB" Or BaseString = "TOT" Or BaseString = "GRB" Or BaseString = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, ShowString)
                End If
                If BaseString = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, ShowString)
                End If
                If BaseString = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, ShowString)
                End If
                If BaseString = "FRM" Then
                    Call ShowLangForm(Me, ShowString)
                End If
                If BaseString = "TST" Or BaseString = "TSP" Then
                    Call ShowLangToolStrip(Me, ShowString)
                End If
                If BaseString = "GRD" Then
                    Call ShowLangGrid(Me, GridView, ShowString)
                End If
                ' For MSG lines the second field names the message to replace; a key matching none
                ' of these leaves every message as it was.
                If BaseString = "MSG" Then
                    If ShowString(1) = "ADD" Then mAddMsg = ShowLangMSG(ShowString(1), ShowString)
                    If ShowString(1) = "WAN" Then mWarningMsg = ShowLangMSG(ShowString(1), ShowString)
                    If ShowString(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(ShowString(1), ShowString)
                    If ShowString(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(ShowString(1), ShowString)
                    If ShowString(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(ShowString(1), ShowString)
                    If ShowString(1) = "ERR" Then mErrorMsg = ShowLangMSG(ShowString(1), ShowString)
                End If
                ReadString = mFs.ReadLine()
                ' Strings.Trim turns Nothing into an empty string, so the loop stops at end of
                ' file or at the first blank line. Lines after a blank line are never read.
                If Trim(ReadString).Length = 0 Then Exit Do
            Loop
            mFs.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Uses the same line format as SetLanguage but reads the FHD file and applies it to the search
    ''' tab and its grid; MSG lines are not handled here.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim LenMnu As Integer = 0
        Dim BaseString As String = ""
        Dim mStr As String
        mStr = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not IO.File.Exists(mStr) Then
            Exit Sub
        End If
        Using mFs As IO.StreamReader = IO.File.OpenText(mStr)
            Dim ReadString As String
            ReadString = mFs.ReadLine()
            Do Until ReadString Is Nothing
                Dim ShowString As String()
                Dim BaseString2 As String
                ShowString = Split(ReadString, ",")
                BaseString2 = Trim(ShowString(0))
                If BaseString2 = "LAB" Or BaseString2 = "BTN" Or BaseString2 = "CHB" Or BaseString2 = "TOT" Or BaseString2 = "GRB" Or BaseString2 = "TAB" Then
                    Call ShowLangText(Me, TabControlFHD, ToolTip, ShowString)
                End If
                If BaseString2 = "RBT" Then
                    Call ShowLangRadio(Me, TabControlFHD, ShowString)
                End If
                If BaseString2 = "CMB" Then
                    Call ShowLangCombo(Me, TabControlFHD, ShowString)
                End If
                If BaseString2 = "FRM" Then
                    Call ShowLangForm(Me, ShowString)
                End If
                If BaseString2 = "TST" Or BaseString2 = "TSP" Then
                    Call ShowLangToolStrip(Me, ShowString)
                End If
                If BaseString2 = "GRD" Then
                    Call ShowLangGrid(Me, GridViewSeekstcode, ShowString)
                End If
                ReadString = mFs.ReadLine()
                If Trim(ReadString).Length = 0 Then Exit Do
            Loop
            mFs.Close()
        End Using
    End Sub
    Private Function AddSqlValue(ByVal mValues As List(Of Object), ByVal mValue As Object) As String
        If mValue Is Nothing Then mValue = ""
        mValues.Add(mValue)
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & (mValues.Count - 1)
    End Function
    Private Sub SetSqlValues(ByVal mCommand As Object, ByVal mValues As List(Of Object))
        mCommand.Parameters.Clear()
        For n As Integer = 0 To mValues.Count - 1
            mCommand.Parameters.AddWithValue("@p" & n, mValues(n))
        Next
    End Sub
    ''' <summary>
    ''' Resets the filters. Index 0 of ComboAdjprice makes CalcCost add the adjustment, and index 0
    ''' of ComboStdcost is the only choice CalcCost and EditData act on. It then reloads the group
    ''' list and binds an empty grid.
    ''' </summary>
    Private Sub ClearText()
        TxtStcodebegin.Text = ""
        TxtStcodeend.Text = ""
        ComboAdjprice.SelectedIndex = 0
        TxtAdjpercent.Value = 0
        TxtAdjmoney.Value = 0
        ComboStdcost.SelectedIndex = 0
        ChkFixprice.Checked = False
        Call SetStgroupcode()
        Call SetTemp()
    End Sub
    Private Sub SetTemp()
        Dim mySql As String = ""
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        ' The filter on a fixed placeholder code returns the Stcodemain columns plus the
        ' Oldstdcost and Adjstdcost aliases. This gives the grid the columns CalcCost and EditData
        ' read before any search runs.
        mySql = "Select Stcodemain.*,Stdcost AS Oldstdcost, Stdcost AS Adjstdcost "
        mySql = mySql & " From Stcodemain Where Stcode='XXXXXBLANKXXXX' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Stcodemain")
            ' Binding replaces the grid's data source, which drops any rows and calculated values
            ' shown before.
            GridControl.DataSource = myDs.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the FHD search grid to the Stcodemain column layout, fetched with the same placeholder
    ''' filter, until SeekDataFHD fills it.
    ''' </summary>
    Private Sub SetTempSeek()
        Dim mySql As String = ""
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * from Stcodemain Where Stcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Stcodemain")
            GridControlSeekstcode.DataSource = myDs.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnRefreshstgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshstgroup.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Fills ComboStgroupcode with "ALL" first, then one "code = description" entry per Stgroupcode
    ''' row in code order, and selects "ALL". GetStgroupcode depends on that " = " format, and
    ''' ShowStcode treats index 0 as no group filter. The wait cursor is reset in Finally on both
    ''' paths.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim StrSql As String = ""
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            StrSql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            ComboStgroupcode.Items.Add("ALL")
            While mySqldr.Read
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the group code from the selected text by cutting before the "=" and the space in
    ''' front of it. The loop runs from the end down, so the last assignment comes from the leftmost
    ''' "=" before the final character. Example: in "A01 = Raw" the "=" is at position 5, and
    ''' Mid(text, 1, 3) gives "A01". Text without "=", such as "ALL", returns an empty string.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim i As Integer = 0
        GetStgroupcode = ""
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, i, 1) = "=" Then GetStgroupcode = Mid(ComboStgroupcode.Text, 1, i - 2)
        Next
    End Function
    ''' <summary>
    ''' Reads the Permission row for myUserCode and this form's name. With no row the "Y" defaults
    ''' stay. Canadd "N" disables save and hides BtnCalc, and Canopen "N" closes the form. Values
    ''' are upper-cased, so "n" counts as "N".
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim StrSql As String = ""
        Dim frmName As String
        frmName = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mValues As New List(Of Object)
            StrSql = "Select * From Permission Where Usercode=" & AddSqlValue(mValues, myUserCode) & " "
            StrSql = StrSql & "And Formname=" & AddSqlValue(mValues, frmName)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                SetSqlValues(myCmd, mValues)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once, so only the first matching row is used, and the Item reads rely
            ' on Read having moved onto that row.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                If mCanadd = "N" Then
                    ToolStripSave.Enabled = False
                    BtnCalc.Visible = False
                End If
                ' BeginInvoke queues Close to run after the Load handler returns, instead of
                ' closing the form while it is still loading.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When KeyPreview is on, the form sees keys first. Enter and Down move focus forward like Tab,
    ''' Up moves back with Shift+Tab, F4 clears and F9 closes. Ctrl+L opens the language editor for
    ''' this form unless myVersion is "SS", and the form name reaches that editor through
    ''' myFormParameterStrA.
    ''' </summary>
    Private Sub Frm_adjuststdcost_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            If e.KeyCode = Keys.F4 Then
                Call ClearText()
            End If
            If e.KeyCode = Keys.F9 Then Me.Close()
            If e.Control And e.KeyCode = Keys.L Then
                If myVersion <> "SS" Then
                    myFormParameterStrA = Me.Name
                    Dim myfrm As New Frm_language
                    If myFormSize = "ORG" Then
                        myfrm.Location = New Point(myScreenX, myScreenY)
                    End If
                    If myFormSize = "FHD" Then
                        myfrm.StartPosition = FormStartPosition.CenterScreen
                    End If
                    myfrm.ShowDialog()
                    myfrm.Dispose()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks Enter as handled after KeyDown has already turned it into a Tab, so it is not
    ''' processed again as a typed character.
    ''' </summary>
    Private Sub Frm_adjuststdcost_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid and asks for confirmation first. CalcCost only changes grid
    ''' cells; nothing is saved until EditData runs.
    ''' </summary>
    Private Sub BtnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalc.Click
        If GridView.RowCount = 0 Then Exit Sub
        If MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Call CalcCost()
    End Sub
    ''' <summary>
    ''' Walks the grid by moving the focused row from first to last, because each read and write
    ''' goes through the focused row. ComboAdjprice index 0 adds the adjustment and any other index
    ''' subtracts it; when both fields are above zero, the amount overrides the percentage. Example:
    ''' Oldstdcost 200 with 10 percent gives 220 when adding and 180 when subtracting, and an amount
    ''' of 15 gives 215 or 185. With both fields at zero the new cost stays 0.
    ''' </summary>
    Private Sub CalcCost()
        Dim mySql As String = ""
        Dim mySql2 As String = ""
        Dim mySql3 As String = ""
        Dim mAdjpercent As Decimal = 0
        Dim i As Integer = 0
        Dim mStcode As String = ""
        ProgressBar.Value = 0
        GridView.MoveFirst()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' The progress bar runs from 0 to the last row index and is set to the loop index after
        ' each row.
        ProgressBar.Maximum = GridView.RowCount - 1
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                Dim mNewprice As Decimal = 0
                Dim mAdjpercentPrice As Decimal = 0
                Dim mAdjprice As Decimal = 0
                If ComboAdjprice.SelectedIndex = 0 Then
                    If CDbl(TxtAdjpercent.Value) > 0 Then
                        mAdjpercentPrice = (GridView.GetFocusedRowCellValue("Oldstdcost") * TxtAdjpercent.Value) / 100
                        mNewprice = GridView.GetFocusedRowCellValue("Oldstdcost") + mAdjpercentPrice
                    End If
                    If CDbl(TxtAdjmoney.Value) > 0 Then
                        mAdjpercentPrice = TxtAdjmoney.Value
                        mNewprice = GridView.GetFocusedRowCellValue("Oldstdcost") + mAdjpercentPrice
                    End If
                Else
                    If CDbl(TxtAdjpercent.Value) > 0 Then
                        mAdjprice = (GridView.GetFocusedRowCellValue("Oldstdcost") * TxtAdjpercent.Value) / 100
                        mNewprice = GridView.GetFocusedRowCellValue("Oldstdcost") - mAdjprice
                    End If
                    If CDbl(TxtAdjmoney.Value) > 0 Then
                        mAdjprice = TxtAdjmoney.Value
                        mNewprice = GridView.GetFocusedRowCellValue("Oldstdcost") - mAdjprice
                    End If
                End If
                ' When ChkFixprice is checked, the amount itself becomes the new cost instead of
                ' being added. In both modes Adjstdcost is set only while ComboStdcost is at index
                ' 0, and any other index leaves the column as it was.
                If Not ChkFixprice.Checked Then
                    If ComboStdcost.SelectedIndex = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Adjstdcost"), mNewprice)
                    End If
                Else
                    If ComboStdcost.SelectedIndex = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Adjstdcost"), TxtAdjmoney.Value)
                    End If
                End If
                GridView.MoveNext()
                ProgressBar.Value = i
            Next
            ' Focus goes back to the first row so the grid shows the top of the adjusted list.
            GridView.MoveFirst()
            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ProgressBar.Value = 0
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving either code box reloads the grid, which resets every Adjstdcost to 0, so BtnCalc
    ''' must run again after any filter change.
    ''' </summary>
    Private Sub TxtStcodebegin_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStcodebegin.Leave
        Call ShowStcode("N", "A")
    End Sub

    Private Sub TxtStcodeend_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtStcodeend.Leave
        Call ShowStcode("N", "A")
    End Sub

    Private Sub ComboStgroupcode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboStgroupcode.SelectedIndexChanged
        Call ShowStcode("N", "A")
    End Sub

    ''' <summary>
    ''' Frm_seekstcode returns the chosen code through myFormParameterStrA. A blank value leaves the
    ''' begin box as it was, and the grid is not reloaded.
    ''' </summary>
    Private Sub BtnSeekbegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekbegin.Click
        Dim myfrm As New Frm_seekstcode
        If myFormSize = "ORG" Then
            myfrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myfrm.StartPosition = FormStartPosition.CenterScreen
        End If
        myfrm.ShowDialog(Me)
        myfrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtStcodebegin.Text = myFormParameterStrA
            Call ShowStcode("N", "A")
        End If
    End Sub

    ''' <summary>
    ''' Works like BtnSeekbegin_Click but fills the end code.
    ''' </summary>
    Private Sub BtnSeekend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekend.Click
        Dim myfrm As New Frm_seekstcode
        If myFormSize = "ORG" Then
            myfrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myfrm.StartPosition = FormStartPosition.CenterScreen
        End If
        myfrm.ShowDialog(Me)
        myfrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtStcodeend.Text = myFormParameterStrA
            Call ShowStcode("N", "A")
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from View_stcode for the current filter. It first fetches the Stcodemain
    ''' layout with the placeholder filter, where Stdcost * 0 yields numeric Oldstdcost and
    ''' Adjstdcost columns. It then copies each selected row with Costtype "1", mapping Usecount to
    ''' Stcount and stdcost to Oldstdcost, with Adjstdcost set to 0. Rows of other cost types never
    ''' reach the grid and so are never adjusted.
    ''' </summary>
    Private Sub ShowStcode(ByVal mChk As String, ByVal mType As String)
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        Dim myDs As New DataSet
        Dim myrs As New DataSet
        Dim mWhere As Boolean
        Dim dtRow As DataRow
        Dim i As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select Stcodemain.*,(Stdcost * 0) AS Oldstdcost, (Stdcost * 0)  AS Adjstdcost "
            mySql = mySql & " From Stcodemain Where Stcode='XXXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myAdapter.Fill(myDs, "Stcodemain")
            mWhere = False
            Dim mValues As New List(Of Object)
            mySql = "Select * From View_stcode  "
            ' With both codes the filter is a Between range, with one code alone it is an exact
            ' match on that code, and with no code it is a group-only filter or none. Stitem = 1
            ' is always added, and a group other than "ALL" narrows every case. Example: begin
            ' "A100" and end "A200" with group "ALL" lists the Stitem 1 codes from A100 through
            ' A200.
            If TxtStcodebegin.Text <> "" And TxtStcodeend.Text <> "" Then
                mySql = mySql & " Where Stcode Between " & AddSqlValue(mValues, TxtStcodebegin.Text) & " And " & AddSqlValue(mValues, TxtStcodeend.Text) & " And Stitem = 1 "
                mWhere = True
                If ComboStgroupcode.SelectedIndex > 0 Then
                    mySql = mySql & " And Stgroupcode= " & AddSqlValue(mValues, GetStgroupcode()) & " "
                End If
            ElseIf TxtStcodebegin.Text = "" And TxtStcodeend.Text <> "" Then
                mySql = mySql & " Where Stcode =" & AddSqlValue(mValues, TxtStcodeend.Text) & " And Stitem = 1 "
                mWhere = True
                If ComboStgroupcode.SelectedIndex > 0 Then
                    mySql = mySql & " And Stgroupcode= " & AddSqlValue(mValues, GetStgroupcode()) & " "
                End If
            ElseIf TxtStcodebegin.Text <> "" And TxtStcodeend.Text = "" Then
                mySql = mySql & " Where Stcode=" & AddSqlValue(mValues, TxtStcodebegin.Text) & " And Stitem = 1 "
                mWhere = True
                If ComboStgroupcode.SelectedIndex > 0 Then
                    mySql = mySql & " And Stgroupcode= " & AddSqlValue(mValues, GetStgroupcode()) & " "
                End If
            Else
                If ComboStgroupcode.SelectedIndex > 0 Then
                    mySql = mySql & " Where Stgroupcode= " & AddSqlValue(mValues, GetStgroupcode()) & " And Stitem = 1 "
                    mWhere = True
                End If
            End If
            ' With no codes and no group, the query is limited only by Stitem = 1, so every such
            ' item is listed.
            If mWhere = False Then
                mySql = mySql & " Where Stitem = 1 "
            End If
            mySql = mySql & " Order By Stcode, Stitem "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            ' Parameters are bound on the adapter's select command in the order AddSqlValue added
            ' them.
            SetSqlValues(myAdapter.SelectCommand, mValues)
            myAdapter.Fill(myrs, "View_stcode")
            For i = 0 To myrs.Tables("View_stcode").Rows.Count - 1
                If myrs.Tables("View_stcode").Rows(i).Item("Costtype") = "1" Then
                    dtRow = myDs.Tables("Stcodemain").NewRow
                    dtRow("Stcode") = myrs.Tables("View_stcode").Rows(i).Item("Stcode")
                    dtRow("Stdes") = myrs.Tables("View_stcode").Rows(i).Item("Stdes")
                    dtRow("Stcount") = myrs.Tables("View_stcode").Rows(i).Item("Usecount")
                    dtRow("Oldstdcost") = myrs.Tables("View_stcode").Rows(i).Item("stdcost")
                    dtRow("Adjstdcost") = 0.0
                    myDs.Tables("Stcodemain").Rows.Add(dtRow)
                End If
            Next
            ' The grid is rebound only after every row has been copied, so a failure keeps the
            ' previous grid contents.
            GridControl.DataSource = myDs.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call EditData()
    End Sub

    ''' <summary>
    ''' Writes the grid to Stcodemain inside one ReadCommitted transaction. A failure rolls back
    ''' every row already updated, and the commit comes only after the last row. Rows with a blank
    ''' Stcode are skipped, and nothing is written unless ComboStdcost is at index 0. After a
    ''' successful commit, ClearText resets the form and empties the grid.
    ''' </summary>
    Private Sub EditData()
        ProgressBar.Value = 0
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand : myDbType = New OleDb.OleDbType
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand : myDbType = New SqlDbType
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand : myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select
        Dim mStr As String = ""
        ProgressBar.Maximum = GridView.RowCount - 1
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            GridView.MoveFirst()
            Dim i As Integer
            For i = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If ComboStdcost.SelectedIndex = 0 Then
                        ' In fixed-price mode every listed item gets the amount as its Stdcost,
                        ' whether or not BtnCalc ran first.
                        If ChkFixprice.Checked Then
                            ' A new value list per row keeps the placeholders at @p0 and @p1,
                            ' which matches what SetSqlValues binds after clearing the previous
                            ' row's parameters.
                            Dim mValues As New List(Of Object)
                            mStr = "Update Stcodemain Set "
                            mStr = mStr & "Stdcost=" & AddSqlValue(mValues, TxtAdjmoney.Value) & " "
                            mStr = mStr & " Where Stcode= " & AddSqlValue(mValues, GridView.GetFocusedRowCellValue("Stcode")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mStr
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlValues(myCmd, mValues)
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' Otherwise only rows with Adjstdcost above zero are written, so rows
                            ' left at 0 keep their cost. Example: Oldstdcost 10 lowered by an
                            ' amount of 15 gives -5 and is not saved.
                            If GridView.GetFocusedRowCellValue("Adjstdcost") > 0 Then
                                Dim mValues As New List(Of Object)
                                mStr = "Update Stcodemain Set "
                                mStr = mStr & "Stdcost=" & AddSqlValue(mValues, GridView.GetFocusedRowCellValue("Adjstdcost")) & " "
                                mStr = mStr & " Where Stcode= " & AddSqlValue(mValues, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mStr
                                    .Connection = myConn
                                    .Transaction = myTr
                                    SetSqlValues(myCmd, mValues)
                                    .ExecuteNonQuery()
                                End With
                            End If
                        End If
                    End If
                End If
                GridView.MoveNext()
                ProgressBar.Value = i
            Next
            GridView.MoveFirst()
            myTr.Commit()
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ProgressBar.Value = 0
            myConn.Close()
            Call ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The grid handles keys itself because GotFocus turns KeyPreview off. F2 saves only when
    ''' mCanadd is not "N", because disabling the toolbar button does not block the key.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 AndAlso mCanadd <> "N" Then Call EditData()
        If e.KeyCode = Keys.F4 Then Call ClearText()
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myfrm As New Frm_language
                myfrm.Location = New Point(myScreenX, myScreenY)
                myfrm.ShowDialog()
                myfrm.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview is off while the grid has focus, so the form's KeyDown does not turn Enter and
    ''' the arrow keys into Tab inside the grid. It is turned back on when focus leaves.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Fixed-price mode uses only the amount, so the percentage is zeroed and locked; unchecking
    ''' zeroes it again and unlocks it.
    ''' </summary>
    Private Sub ChkFixprice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFixprice.CheckedChanged
        If ChkFixprice.Checked Then
            TxtAdjpercent.Value = 0
            TxtAdjpercent.Enabled = False
        Else
            TxtAdjpercent.Value = 0
            TxtAdjpercent.Enabled = True
        End If
    End Sub
    Private Sub BtnSeekstcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekstcode.Click
        Call SeekDataFHD()
    End Sub
    ''' <summary>
    ''' Searches Stcodemain for the text anywhere in the code or the description, passing both
    ''' patterns as parameters wrapped in %. An empty box matches every row with a non-null code or
    ''' description. Results go to the FHD search grid in code order.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        Dim myDs As New DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mValues As New List(Of Object)
            mySql = "Select * From Stcodemain Where Stcode Like " & AddSqlValue(mValues, "%" & TxtSeekstcode.Text & "%") & " or Stdes Like " & AddSqlValue(mValues, "%" & TxtSeekstcode.Text & "%")
            mySql = mySql & " Order by Stcode "

            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            SetSqlValues(myAdapter.SelectCommand, mValues)
            myAdapter.Fill(myDs, "Stcodemain")
            GridControlSeekstcode.DataSource = myDs.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a result fills the begin code when it is blank, otherwise the end code. Only the
    ''' end case reloads the main grid, so picking two rows in turn sets a range and lists it.
    ''' </summary>
    Private Sub GridViewSeekstcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekstcode.Click
        If GridViewSeekstcode.RowCount > 0 Then
            If Trim(TxtStcodebegin.Text) = "" Then
                TxtStcodebegin.Text = GridViewSeekstcode.GetFocusedRowCellValue("Stcode")
            Else
                TxtStcodeend.Text = GridViewSeekstcode.GetFocusedRowCellValue("Stcode")
                Call ShowStcode("N", "A")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties only the search text; the search grid keeps its last results.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        TxtSeekstcode.Text = ""
    End Sub
End Class
