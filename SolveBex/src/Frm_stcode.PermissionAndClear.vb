' Sets up and resets the stock-code form: edition-based control locking, per-user permissions,
' keyboard shortcuts and clearing of the entry screen. CleckPermission, ClearText and SetTemp each
' replace the shared myConn (CleckPermission also myCmd, SetTemp also myAdapter) with an object
' built for the provider selected by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL). ClearText
' resets every input, adjusts the layout by the account-link setting, then calls SetTemp to rebind
' the three grids and seed placeholder rows before moving focus to the code box.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the editions "L" and "E" change anything; any other value leaves all controls as they
    ''' are. "E" leaves the location combo holding a single blank item so its value reads as empty.
    ''' </summary>
    Private Sub SetEdition()
        If myEdition = "L" Then
            CheckBoxVatcalc.Visible = False
            ComboCosttype.Enabled = False
            ComboSNtype.Enabled = False
            ComboLocationmain.Enabled = False
            BtnRefreshLocation.Visible = False
        End If
        If myEdition = "E" Then
            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("")
            ComboLocationmain.SelectedIndex = 0
            ComboLocationmain.Enabled = False
            BtnRefreshLocation.Visible = False
        End If
    End Sub

    Private Sub CleckPermission()
        ' For a myDatabasetype other than 0, 1 or 2 the connection and command already held in
        ' myConn and myCmd are reused.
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
        'Check User Permission
        Dim mySql As String = ""
        Dim myFormname As String = Me.Name.ToString
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            Dim mParamUser As String = "@Usercode"
            Dim mParamForm As String = "@Formname"
            ' OleDb binds parameters by position and ignores their names, so the user parameter
            ' must be added before the form parameter to match the order of the two "?" marks.
            If myDatabasetype = 0 Then mParamUser = "?" : mParamForm = "?"
            mySql = "Select * From Permission Where Usercode=" & mParamUser & " "
            mySql = mySql & "And Formname=" & mParamForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' CreateParameter returns a provider-specific parameter; holding it As Object lets
                ' the same late-bound code set ParameterName and Value for all three providers.
                Dim myParamUser As Object = .CreateParameter()
                myParamUser.ParameterName = "@Usercode"
                myParamUser.Value = myUserCode
                .Parameters.Add(myParamUser)
                Dim myParamForm As Object = .CreateParameter()
                myParamForm.ParameterName = "@Formname"
                myParamForm.Value = myFormname
                .Parameters.Add(myParamForm)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read, so duplicate Permission rows for the same user
            ' and form are ignored. With no row, every button stays enabled and the m flags keep
            ' their previous values.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Flags are uppercased, so "n" also denies; any other value, empty included,
                ' grants. Save stays enabled while either adding or editing is allowed.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' Close is posted through BeginInvoke so the form closes after the current handler
                ' returns instead of while it is still running.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' On any failure the message is shown, the connection is closed and the toolbar is
            ' left unchanged.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down send Tab to move focus forward, Up sends Shift+Tab to move back; F2 to F12
    ''' trigger form actions, where F5 prints ("P") and F6 opens design ("D").
    ''' </summary>
    Private Sub Frm_stcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' Ctrl+L opens the language form for this form, passing the form name through
        ' myFormParameterStrA; nothing happens when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then Exit Sub
            myFormParameterStrA = Me.Name.ToString
            Dim objFrm As New Frm_language
            If myFormSize = "ORG" Then objFrm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then objFrm.StartPosition = FormStartPosition.CenterScreen
            objFrm.ShowDialog()
            objFrm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character handled, so it is not passed on after KeyDown has already turned
    ''' it into a Tab.
    ''' </summary>
    Private Sub Frm_stcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Disposing before dropping the reference frees the bitmap's resources at once instead of
    ''' waiting for garbage collection.
    ''' </summary>
    Private Sub ClearPicture()
        If Not Picture.Image Is Nothing Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
    End Sub

    Private Sub ClearText()
        ' mChkLoop stays False for the whole reset and becomes True only at the end, so code
        ' testing it can tell a reset is in progress.
        mChkLoop = False
        ClearPicture()
        ' The caption is rebuilt from mFormtext in Add mode, so the next save treats the record as
        ' new.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        If Not (Picture.Image Is Nothing) Then
            Picture.Image.Dispose()
            Picture.Image = Nothing
        End If
        TxtStcode.Text = ""
        TxtStdes.Text = ""
        SetStgroupcode()
        TxtMinquan.Value = 0
        TxtMaxquan.Value = 0
        ComboCuttype.SelectedIndex = 0
        ComboCosttype.SelectedIndex = 0
        TxtStdcost.Value = 0
        TxtStcount.Text = ""
        SetLocationcode()
        TxtExpdate.Value = 0
        SetBrandcode()
        SetColorcode()
        SetClasscode()
        TxtStmodel.Text = ""
        TxtStsize.Text = ""
        ComboSNtype.SelectedIndex = 0
        ComboStminus.SelectedIndex = 0
        TxtStcomments.Text = ""
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TabControl.SelectedIndex = 0
        LbStremaindata.Text = "0.00"
        LbStremainsumcostdata.Text = "0.00"
        LbStdayprocessdata.Text = Date.Now.Date
        LbRemaindata.Text = "0.00"
        LbStcostbyunitdata.Text = "0.00"
        LbTotalinstockdata.Text = "0.00"
        LbTotaloutstockdata.Text = "0.00"
        LbTotalremaindata.Text = "0.00"
        LbTotalalldata.Text = "0.00"
        TxtSaleacc.Text = ""
        TxtBuyacc.Text = ""
        CheckBoxVatcalc.Checked = False
        mCheckBarcode = ""
        ' This test is true for every value except "3", so the account fields stay visible only
        ' when the link setting is "3"; otherwise they are hidden and the grid moves up into their
        ' space.
        If myLinkaccount = "0" Or myLinkaccount <> "3" Then
            LbSaleacc.Visible = False
            LbBuyacc.Visible = False
            TxtSaleacc.Visible = False
            TxtBuyacc.Visible = False
            BtnSeekSaleacc.Visible = False
            BtnSeekBuyacc.Visible = False
            GridControl.Location = New Point(8, 282)
            ' Height depends on the screen layout: 199 for "ORG", 460 for "FHD"; any other size
            ' keeps the current height.
            If myFormSize = "ORG" Then GridControl.Size = New Size(980, 199)
            If myFormSize = "FHD" Then GridControl.Size = New Size(980, 460)
        End If
        SetLocationcodeCard()
        mPathfile = ""
        ' The grids are rebuilt only after the fields are cleared, and focus goes to the code box
        ' last so typing starts there.
        SetTemp()
        TxtStcode.Focus()
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Each query selects rows whose Stcode is the literal 'BLANK', which gives the grids a table
    ''' with every column of the source table; matching rows, if any, are loaded too, then
    ''' placeholder rows are appended.
    ''' </summary>
    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        'Process data
        Dim mySql As String = ""
        mySql = "Select * From Stcodecount Where Stcode='BLANK' "
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            'Process Grid
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            Dim myDS1 As New DataSet
            myAdapter.Fill(myDS1, "Stcodecount")
            GridControl.DataSource = myDS1.Tables("Stcodecount")
            ' Number of empty item rows: 9 for the "ORG" layout, 24 for "FHD", numbered 1 to
            ' mCount in Stitem.
            Dim mCount As Integer = 9
            If myFormSize = "FHD" Then mCount = 24
            For n As Integer = 1 To mCount
                ' AddNewRow leaves the new row focused, so each SetFocusedRowCellValue writes into
                ' that row, for example row 3 gets Stitem 3, blank text and zero prices.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), n)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Barcodeitem"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceA"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceB"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceC"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceD"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("PriceE"), 0.0)
            Next
            GridView.MoveFirst()
            'Move card
            mySql = "Select * From Stcard Where Stcode='BLANK' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            Dim myDS1b As New DataSet
            myAdapter.Fill(myDS1b, "Stcard")
            GridControlStcard.DataSource = myDS1b.Tables("Stcard")
            'Move doc
            mySql = "Select * From Stdoclink Where Stcode='BLANK' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            Dim myDS1d As New DataSet
            myAdapter.Fill(myDS1d, "Stdoclink")
            GridControlStdoclink.DataSource = myDS1d.Tables("Stdoclink")
            ' The document-link grid gets 24 rows, or 37 for "FHD", each dated now with empty
            ' description and path.
            mCount = 24
            If myFormSize = "FHD" Then mCount = 37
            For n As Integer = 1 To mCount
                GridViewStdoclink.AddNewRow()
                GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkitem"), n)
                GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkday"), Date.Now)
                GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkdes"), "")
                GridViewStdoclink.SetFocusedRowCellValue(GridViewStdoclink.Columns("Stdoclinkpath"), "")
            Next
            GridViewStdoclink.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after both success and failure; closing an already closed ADO.NET connection
            ' does not throw, so the close in the Try block does no harm.
            myConn.Close()
        End Try
    End Sub
End Class
