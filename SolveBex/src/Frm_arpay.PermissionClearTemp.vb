' The form loads its captions from a language file and applies per-user permissions read from the
' Permission table. It maps keys to save, delete, clear, print and close, and resets the entry
' screen. ClearText blanks the header fields, then calls SetTemp, which binds the detail grid to
' an empty Arpaydetail result and loads an empty View_cash set; SetTempSeek does the same for the
' search grid with Arpayhead. CleckPermission, SetTemp and SetTempSeek each pick OleDb, SqlClient
' or MySql classes from myDatabasetype (0, 1 or 2), reuse the shared myConn, myCmd and myAdapter
' fields, and close the connection before returning.
Imports MySql.Data

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the form's FHD language file line by line and sends each comma-split line to a helper
    ''' chosen by its first field; if the file does not exist, the form keeps its designer text.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim strBuff As String = ""
        Dim i As Integer = 0
        Dim mLangfilename As String
        ' For a form named Frm_arpay this gives StartupPath\Language\Frm_arpayFHD.ns.
        mLangfilename = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If IO.File.Exists(mLangfilename) = False Then
            Exit Sub
        End If
        Using sr As IO.StreamReader = IO.File.OpenText(mLangfilename)
            Dim aLine As String
            aLine = sr.ReadLine()
            Do While Not aLine Is Nothing
                Dim arrs As String() = Split(aLine, ",", , CompareMethod.Binary)
                Dim mType As String
                mType = Trim(arrs(0))
                ' The six codes LAB, BTN, CHB, TOT, GRB and TAB share ShowLangText, which is given
                ' the tab control and tooltip; a code that matches none of the checks below is
                ' skipped silently.
                If mType = "LAB" Or mType = "BTN" Or mType = "CHB" _
                    Or mType = "TOT" Or mType = "GRB" _
                    Or mType = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, arrs)
                End If
                If mType = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, arrs)
                End If
                If mType = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, arrs)
                End If
                If mType = "FRM" Then
                    ShowLangForm(Me, arrs)
                End If
                If mType = "TST" Or mType = "TSP" Then
                    ShowLangToolStrip(Me, arrs)
                End If
                If mType = "GRD" Then
                    ' Grid column captions are applied only to the search grid, GridViewSeekarpay.
                    ShowLangGrid(Me, GridViewSeekarpay, arrs)
                End If
                aLine = sr.ReadLine()
                ' VB's Trim returns an empty string for Nothing, so this exit also covers end of
                ' file; a blank line stops reading even if more lines follow it.
                If Trim(aLine).Length = 0 Then
                    Exit Do
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Looks up the row for the current user and this form, then disables toolbar buttons or closes
    ''' the form based on its Y/N style flags.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim mFrmCode As String = ""
        Dim mStr As String = ""
        mFrmCode = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds ? placeholders by position, so for type 0 the parameters must be added
            ' in Usercode, Formname order; the other providers match the named @ parameters.
            If myDatabasetype = 0 Then
                mStr = "Select * From Permission Where Usercode=? "
                mStr = mStr & "And Formname=?"
            Else
                mStr = "Select * From Permission Where Usercode=@Usercode "
                mStr = mStr & "And Formname=@Formname"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFrmCode)
                mySqldr = .ExecuteReader
            End With

            ' Only the first matching row is read; if there is none, the permission fields keep
            ' their earlier values and no button is changed.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Values are upper-cased, so a stored "n" disables the same way as "N"; only "N"
                ' disables, so an empty or other value leaves the action allowed.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save stays enabled if either adding or editing is allowed; for example, Canadd
                ' "N" with Canedit "Y" keeps Save on.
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
                    ' Close is queued through BeginInvoke, so the form closes after the current
                    ' call has returned instead of inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Enter and Down move to the next control, and Up moves back; the "+" in SendKeys means Shift.
    ''' Function keys map to actions, with F5 and F6 calling the same PrintData with mode "P" or
    ''' "D".
    ''' </summary>
    Private Sub Frm_arpay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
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
        ' Ctrl+L opens the language editor for this form, except when myVersion is "SS". The form
        ' name is passed through myFormParameterStrA, and the editor is disposed after its modal
        ' dialog closes.
        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim FrmLang As New Frm_language
                ' "ORG" places the editor at the stored screen point, and "FHD" centers it; any
                ' other size value leaves the default position.
                If myFormSize = "ORG" Then
                    FrmLang.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    FrmLang.StartPosition = FormStartPosition.CenterScreen
                End If
                FrmLang.ShowDialog()
                FrmLang.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_arpay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into Tab, so the Enter character is marked handled and
        ' is not passed on to the focused control.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form back in Add mode with blank header fields, zero totals and an empty detail
    ''' grid, then focuses the document number.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' With myWorkround "N", the date is reset to today and the round code is cleared;
        ' otherwise the last round's date is kept, and TxtDays shows myTransday in both cases.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If
        mAracc = ""
        TxtDocno.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtArcode.Text = ""
        TxtArtitle.Text = ""
        TxtArname.Text = ""
        TxtAraddr1.Text = ""
        TxtAraddr2.Text = ""
        TxtAremail.Text = ""
        TxtArtel.Text = ""
        TxtArfax.Text = ""
        TxtTaxid.Text = ""
        TxtBranchcode.Text = ""
        TxtTotalpaymoney.Value = 0
        TxtTotaltaxcost.Value = 0
        TxtTotalreduceitem.Value = 0
        TxtTotalplusmoney.Value = 0
        TxtTotalreceivemoney.Value = 0
        TxtPaymoney.Value = 0
        TxtComments.Text = ""
        TxtRefarinvoice.Text = ""
        ' SetTemp has to run after the fields are cleared, so the detail grid is also emptied for
        ' the new document.
        SetTemp()
        TxtDocno.Focus()
    End Sub

    ''' <summary>
    ''' mChkLoop is False while the grid's data source is replaced.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim myDs As DataSet
        Dim I As Integer
        Dim mStr As String = ""

        ' This Docno is not expected to match any row; Fill then returns the Arpaydetail columns
        ' with no rows, which gives the grid an empty table with the right schema to add items to.
        mStr = "Select * From Arpaydetail Where Docno='XXXXXXBLANKXXXXX' "

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mStr, myConn)
            End Select

            myDs = New DataSet
            myAdapter.Fill(myDs, "Arpaydetail")
            GridControl.DataSource = myDs.Tables("Arpaydetail")

            ' The same empty-query approach fills myDsCash with View_cash columns. This set is
            ' kept in a field rather than bound to a grid here.
            mStr = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mStr, myConn)
            End Select

            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs in Finally, so mChkLoop is set back to True even when the queries fail.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the search grid to an empty Arpayhead table so it has its columns before any search
    ''' fills it.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySqlClient.MySqlConnection
        End Select

        Dim myDs As DataSet
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mStr = "Select * from Arpayhead Where Docno = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mStr, myConn)
            End Select

            myDs = New DataSet
            myAdapter.Fill(myDs, "Arpayhead")
            GridControlSeekarpay.DataSource = myDs.Tables("Arpayhead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a detail row with the next item number and zeroed amounts, with mChkLoop False during
    ''' the edits.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        Dim mItem As Integer
        mChkLoop = False
        GridView.MoveLast()
        ' The new item number is the last row's Item plus one; for example, a last row with Item 3
        ' gives 4.
        mItem = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Refdoc"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxdoc"), "")
        ' The new row's Dateline is the current date and time, not myTransday.
        GridView.SetFocusedRowCellValue(GridView.Columns("Dateline"), Now)
        GridView.SetFocusedRowCellValue(GridView.Columns("Totalmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Totalpayment"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Totalcredit"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostpercent"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Plusmoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Receivemoney"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), 0.0)
        ' Starting a second new row ends editing of the filled one. Deleting the focused,
        ' just-started row then discards it, so only the filled row is left.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

End Class
