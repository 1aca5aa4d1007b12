' Runs the startup and housekeeping steps of the payable-payment form: it applies translated
' captions from a language file, reads the user's rights for this form, maps keyboard shortcuts,
' and resets the entry screen. CleckPermission, SetTemp and SetTempSeek share the form-level
' myConn, myCmd, myAdapter and mySqldr, each recreating them for the provider picked by
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) before opening myStrConn. ClearText resets header
' fields, then calls SetTemp, which binds row-less result sets so the grids get their columns
' without showing data. mChkLoop is held False while SetTemp and BtnAddItem_Click load or fill
' grid rows.
Imports System.Math
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads "&lt;StartupPath&gt;\Language\&lt;form name&gt;FHD.ns" line by line; if the file is
    ''' missing, the designer captions stay. The first comma-separated field of each line picks the
    ''' ShowLang helper that gets the whole split line, and unknown tags are skipped.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim idx As Integer = 0
        Dim myStr As String = ""
        Dim myStrLanguage As String = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If File.Exists(myStrLanguage) = False Then
            Exit Sub
        End If
        Using myFs = File.OpenText(myStrLanguage)
            Dim myStrData As String
            myStrData = myFs.ReadLine()
            Do Until myStrData Is Nothing
                ' For a line such as "BTN,..." the split gives ArrKeep_data(0) = "BTN", which is
                ' trimmed before matching, so spaces around the tag are allowed.
                Dim ArrKeep_data() As String = Split(myStrData, ",")
                Select Case Trim(ArrKeep_data(0))
                    Case "LAB", "BTN", "CHB", "TOT", "GRB", "TAB"
                        Call ShowLangText(Me, TabControlFHD, Me.ToolTip, ArrKeep_data)
                    Case "RBT"
                        Call ShowLangRadio(Me, TabControlFHD, ArrKeep_data)
                    Case "CMB"
                        Call ShowLangCombo(Me, TabControlFHD, ArrKeep_data)
                    Case "FRM"
                        Call ShowLangForm(Me, ArrKeep_data)
                    Case "TST", "TSP"
                        Call ShowLangToolStrip(Me, ArrKeep_data)
                    Case "GRD"
                        Call ShowLangGrid(Me, GridViewSeekappay, ArrKeep_data)
                End Select
                myStrData = myFs.ReadLine()
                ' Trim of Nothing gives an empty string, so this test ends the loop at end of file
                ' and also at the first blank line; any lines after a blank line are never
                ' applied.
                If Trim(myStrData).Length = 0 Then Exit Do
            Loop
            myFs.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Loads the Permission row for myUserCode and this form's Name, then disables toolbar buttons
    ''' the user may not use. If no row matches, every button keeps its designed state.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim myStrSql As String = ""
        Dim myFormname As String = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" placeholders by position, so the two AddWithValue calls below must
            ' stay in the same order as the placeholders in the SQL. The other providers bind by
            ' parameter name.
            Dim myPrmUser As String = If(myDatabasetype = 0, "?", "@Usercode")
            Dim myPrmForm As String = If(myDatabasetype = 0, "?", "@Formname")
            myStrSql = "Select * From Permission Where Usercode=" & myPrmUser & " "
            myStrSql &= "And Formname=" & myPrmForm
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.AddWithValue(myPrmUser, myUserCode)
                .Parameters.AddWithValue(myPrmForm, myFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. Each flag is upper-cased and only an exact "N"
            ' denies the right, so "n" also denies, while an empty value or any other value allows
            ' it.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled when either adding or editing is allowed, because it is
                ' disabled only when both are "N".
                If mCanadd = "N" And mCanedit = "N" Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = "N" Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = "N" Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = "N" Then
                    ToolStripDesign.Enabled = False
                End If
                If mCanopen = "N" Then
                    myConn.Close()
                    ' Close is posted with BeginInvoke, so it runs after the current handler
                    ' returns instead of closing the form in the middle of it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' On failure the m-flags keep whatever values they had before, and no button is
            ' changed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab. F2 to F6 call
    ''' save, delete, clear and PrintData with "P" or "D", F9 closes the form and F12 toggles the
    ''' title through SwitchMode.
    ''' </summary>
    Private Sub Frm_appay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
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
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control = True And e.KeyCode = Keys.L Then
            ' Ctrl+L opens the language editor unless myVersion is "SS", passing this form's name
            ' through myFormParameterStrA. It is placed at myScreenX/myScreenY for "ORG" sizing
            ' and centred for "FHD".
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myFrmLng As New Frm_language
                If myFormSize = "ORG" Then myFrmLng.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then myFrmLng.StartPosition = FormStartPosition.CenterScreen
                myFrmLng.ShowDialog()
                myFrmLng.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_appay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, so after KeyDown has turned it into a Tab the
        ' focused control does not also receive it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
#Region "Toolstrip Click"
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
#End Region
#Region "Custom Module"
    ''' <summary>
    ''' Puts the form in Add mode. The transaction date and round code are reset only when
    ''' myWorkround is "N"; otherwise the previous myTransday is reused for the new document.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If
        mApacc = ""
        TxtDocno.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtApemail.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        TxtTaxid.Text = ""
        TxtBranchcode.Text = ""
        TxtTotalpaymoney.Value = 0
        TxtTotaltaxcost.Value = 0
        TxtTotalreduceitem.Value = 0
        TxtTotalplusmoney.Value = 0
        TxtTotalnetpay.Value = 0
        TxtPaymoney.Value = 0
        TxtComments.Text = ""
        ' SetTemp replaces the detail grid's data with an empty table, so detail rows from the
        ' previous document are cleared along with the header.
        Call SetTemp()
        TxtDocno.Focus()
    End Sub
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim myStrSql As String = ""
        ' Filtering on a document number of 'BLANK' returns the Appaydetail columns with no rows,
        ' provided no document uses that number. The extra Chkpay column repeats Docno.
        myStrSql = "Select Appaydetail.*,Docno As Chkpay From Appaydetail Where Docno='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myStrSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Appaydetail")
            GridControl.DataSource = myDs.Tables("Appaydetail")

            ' Uses the same empty-result approach, with a different sentinel value, to give
            ' myDsCash the View_cash columns and no rows.
            myStrSql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myStrSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
            End Select
            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")
            myConn.Close()
            ' Exit Sub inside Try still runs Finally, so mChkLoop returns to True and the
            ' connection is closed on both success and error.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds an empty Appayhead table to the search grid so its columns exist before any search;
    ''' unlike SetTemp it does not touch mChkLoop.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim myStrSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myStrSql = "Select * from Appayhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(myStrSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(myStrSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(myStrSql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Appayhead")
            GridControlSeekappay.DataSource = myDs.Tables("Appayhead")
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub
#End Region
#Region "ToolStrip for Cpanel"
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region
#Region "Grid KeyPress And Click Button"
    ''' <summary>
    ''' Appends a detail row numbered one past the last row's Item, so if the last row has Item 3,
    ''' the new row gets 4. Its numeric fields start at 0.0 and its date at the current time.
    ''' mChkLoop is False while the cells are being set.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.MoveLast()
        Dim myIdx As Integer = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Item"), myIdx + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Refdoc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Podoc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Dateline"), Now)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Totalmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Totalpayment"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Totalcredit"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Paymoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Taxcostpercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Taxcostmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Plusmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Netpay"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns.Item("Remainmoney"), 0.0)
        ' Calling AddNewRow a second time commits the row that was just filled. The extra blank
        ' row it creates is then removed by deleting the focused row.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

#End Region

End Class
