' Lets the user search one customer's Arcard rows, tick the ones wanted and copy them into the
' shared myDataset before the form closes. Load applies the language file and calls ClearText,
' which resets the filters and calls SetTemp to load an empty Arcard table into myDataset.
' SeekData fills the grid from a separate local DataSet, and SelectData rebuilds myDataset and
' appends the ticked rows. The methods share the module-level myConn, myCmd, myAdapter, myDataset,
' myStrConn and myDatabasetype. In myDatabasetype, 0 selects OleDb, 1 selects SqlClient and 2
' selects the MySQL client.
Imports System.Data.Oledb
Imports VB = Microsoft.VisualBasic
Public Class Frm_seekinvoice
    ''' <summary>
    ''' Prefix placed before every exception message shown in this form's warning boxes. SetLanguage
    ''' replaces it when the language file has a MSG line whose second field is ERR.
    ''' </summary>
    Private mErrorMsg As String = "ไม่สามารถจัดการข้อมูล เนื่องจาก "
    Private Sub Frm_seekinvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Grid and tab controls are passed so the helper can include their items in the language
        ' file.
        CreateLanguageFileWithGrid(Me, TabControl, GridControl)
        SetLanguage()
        ClearText()
        ' Clears the shared parameter that the Ctrl+L handler sets to this form's name before
        ' opening Frm_language.
        myFormParameterStrA = ""
        ' With automatic search on, the query runs at once with the defaults ClearText just set:
        ' option 1 and today as both dates.
        If mySeekauto = "Y" Then SeekData()
    End Sub
    ''' <summary>
    ''' Reads Language\&lt;form name&gt;.ns from the startup folder one comma-separated line at a
    ''' time. The first field is a tag that picks the helper that applies the line. Missing file
    ''' leaves the designer texts unchanged.
    ''' </summary>
    Public Sub SetLanguage()
        Dim strfile As String = Application.StartupPath & "\" & "Language\" & Me.Name & ".ns"
        If Not System.IO.File.Exists(strfile) Then
            Exit Sub
        End If
        Using sr As System.IO.StreamReader = System.IO.File.OpenText(strfile)
            Dim whlstr As String
            whlstr = sr.ReadLine()
            Dim strlist() As String
            Dim chk As String
            Do While whlstr IsNot Nothing
                strlist = Split(whlstr, ",")
                chk = Trim(strlist(0))
                ' One line can match only one tag group, because each group tests a different
                ' value of the first field.
                If chk = "LAB" Or chk = "BTN" Or chk = "CHB" Or chk = "TOT" Or chk = "GRB" Or chk = "TAB" Then
                    Call ShowLangText(Me, TabControl, ToolTip, strlist)
                End If
                If chk = "RBT" Then
                    Call ShowLangRadio(Me, TabControl, strlist)
                End If
                If chk = "CMB" Then
                    Call ShowLangCombo(Me, TabControl, strlist)
                End If
                If chk = "FRM" Then
                    Call ShowLangForm(Me, strlist)
                End If
                If chk = "TST" Or chk = "TSP" Then
                    Call ShowLangToolStrip(Me, strlist)
                End If
                If chk = "GRD" Then
                    Call ShowLangGrid(Me, GridView, strlist)
                End If
                If chk = "MSG" Then
                    ' Only MSG lines of kind ERR are used here, and they replace the error prefix
                    ' used by the catch blocks.
                    If strlist(1) = "ERR" Then
                        mErrorMsg = ShowLangMSG(strlist(1), strlist)
                    End If
                End If
                whlstr = sr.ReadLine
                ' Trim of Nothing gives an empty string, so this test ends the loop both at end of
                ' file and at the first blank line. Lines after a blank line are never applied.
                If Trim(whlstr).Length = 0 Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    ''' <summary>
    ''' Escapes text for a quoted SQL literal by doubling single quotes. For MySQL (type 2) it also
    ''' doubles backslashes, after the quotes. Example: O'Neil becomes O''Neil, and a\b becomes a\\b
    ''' on MySQL only.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Dim result As String = Replace(value, "'", "''")
        If myDatabasetype = 2 Then result = Replace(result, "\", "\\")
        Return result
    End Function

    ''' <summary>
    ''' Opens a new connection for the configured provider and builds one query from the checked
    ''' option. Every option adds the same filters: Arcode equal to TxtArcode, Totalcredit above
    ''' zero, Status 'X', ordered by Days then Refdoc.
    ''' </summary>
    Private Sub SeekData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            If RadioButton1.Checked Then
                ' Aliasing Refdoc as Chkselect adds a spare string column for the tick box. Its
                ' values are overwritten with Y or N after the fill.
                sql = " Select Arcard.*,Refdoc As Chkselect From Arcard Where Days Between " & SeekDate(TxtBeginday.DateTime) & " "
                sql &= " And " & SeekDate(TxtEndday.DateTime) & " "
                ' With ChkDoc unticked, only rows whose Refarinvoice is empty are returned.
                If Not ChkDoc.Checked Then
                    sql &= " And Refarinvoice ='' "
                End If
                sql &= " And Arcode ='" & SqlText(TxtArcode.Text) & "' "
                sql &= " And Totalcredit >0 "
                sql &= " And Status ='X' "
                sql &= " Order By Days,Refdoc "

            End If
            If RadioButton2.Checked Then
                ' Same as option 1 except that the date range is tested against Dateline instead
                ' of Days.
                sql = " Select Arcard.*,Refdoc As Chkselect From Arcard Where Dateline Between " & SeekDate(TxtBeginday.DateTime) & " "
                sql &= " And " & SeekDate(TxtEndday.DateTime) & " "
                If Not ChkDoc.Checked Then
                    sql &= " And Refarinvoice ='' "
                End If
                sql &= " And Arcode ='" & SqlText(TxtArcode.Text) & "' "
                sql &= " And Totalcredit >0 "
                sql &= " And Status ='X' "
                sql &= " Order By Days,Refdoc "
            End If
            If RadioButton3.Checked Then
                ' Substring match on Refdoc. Example: TxtSeek "IV01" yields Refdoc Like '%IV01%'.
                ' An empty TxtSeek yields '%%', which matches any non-null Refdoc.
                sql = " Select Arcard.*,Refdoc As Chkselect From Arcard Where Refdoc Like '%" & SqlText(TxtSeek.Text) & "%' "
                If Not ChkDoc.Checked Then
                    sql &= " And Refarinvoice ='' "
                End If
                sql &= " And Arcode ='" & SqlText(TxtArcode.Text) & "' "
                sql &= " And Totalcredit >0 "
                sql &= " And Status ='X' "
                sql &= " Order By Days,Refdoc "
            End If
            If RadioButton4.Checked Then
                ' Options 4 and 5 follow the same pattern as option 3, on Part and Taxdoc.
                sql = " Select Arcard.*,Refdoc As Chkselect From Arcard Where Part Like '%" & SqlText(TxtSeek.Text) & "%' "
                If Not ChkDoc.Checked Then
                    sql &= " And Refarinvoice ='' "
                End If
                sql &= " And Arcode ='" & SqlText(TxtArcode.Text) & "' "
                sql &= " And Totalcredit >0 "
                sql &= " And Status ='X' "
                sql &= " Order By Days,Refdoc "
            End If
            If RadioButton5.Checked Then
                sql = " Select Arcard.*,Refdoc As Chkselect From Arcard Where Taxdoc Like '%" & SqlText(TxtSeek.Text) & "%' "
                If Not ChkDoc.Checked Then
                    sql &= " And Refarinvoice ='' "
                End If
                sql &= " And Arcode ='" & SqlText(TxtArcode.Text) & "' "
                sql &= " And Totalcredit >0 "
                sql &= " And Status ='X' "
                sql &= " Order By Days,Refdoc "
            End If
            If RadioButton6.Checked Then
                ' Option 6 ignores ChkDoc and always requires a non-empty Refarinvoice. Its change
                ' handler keeps ChkDoc ticked and disabled to match this.
                sql = " Select Arcard.*,Refdoc As Chkselect From Arcard Where Refarinvoice Like '%" & SqlText(TxtSeek.Text) & "%' "
                sql &= " And Refarinvoice <>'' "
                sql &= " And Arcode ='" & SqlText(TxtArcode.Text) & "' "
                sql &= " And Totalcredit >0 "
                sql &= " And Status ='X' Order By Days,Refdoc "
            End If
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(sql, myConn)}
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(sql, myConn)}
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)}
            End Select
            ' A local DataSet is used so the empty template in myDataset stays as SetTemp or
            ' SelectData left it.
            Dim myDatasetx As DataSet = New DataSet
            myAdapter.Fill(myDatasetx, "Arcard")
            For i As Integer = 0 To myDatasetx.Tables("Arcard").Rows.Count - 1
                ' ChkAll sets the starting tick state of every fetched row. Its change handler
                ' applies later toggles to the rows already shown.
                If ChkAll.Checked = True Then
                    myDatasetx.Tables("Arcard").Rows(i).Item("Chkselect") = "Y"
                Else
                    myDatasetx.Tables("Arcard").Rows(i).Item("Chkselect") = "N"
                End If
            Next
            GridControl.DataSource = myDatasetx.Tables("Arcard")
            myConn.Close()

        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closes the connection on failure as well. The grid keeps whatever it showed before.
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to its default search: option 1, both dates today, all rows ticked and
    ''' linked rows excluded. It then reloads the empty template.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        TxtSeek.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ChkAll.Checked = True
        ChkDoc.Checked = False
        TxtBeginday.DateTime = DateTime.Now
        TxtEndday.DateTime = DateTime.Now
        LbBeginday.Visible = True
        LbEndday.Visible = True
        ' If option 1 was not already checked, this raises its CheckedChanged handler, which sets
        ' the same visibility again and re-enables ChkDoc.
        RadioButton1.Checked = True
        ' อ่านข้อมูลมาเปล่า เพื่อใช้โครงสร้างการเก็บลงกริดวิว
        Call SetTemp()
        TxtSeek.Focus()
    End Sub
    ''' <summary>
    ''' Fills myDataset with Arcard's column layout. The Arcode filter is expected to leave the
    ''' table with no rows, so only its columns arrive.
    ''' </summary>
    Private Sub SetTemp()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim sql As String = ""
        sql = "Select * From Arcard Where Arcode='XXXXBLANKXXXX' "

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(sql, myConn)}
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(sql, myConn)}
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)}
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Arcard")
            myConn.Close()
        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after the Close in the try block or the catch. Closing an already closed
            ' ADO.NET connection does nothing.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts: Enter and Down move to the next control, Up moves back, F2 copies the
    ''' selection, F4 clears, F7 searches, F9 closes. Ctrl+L opens the language editor.
    ''' </summary>
    Private Sub Frm_seekinvoice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SelectData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' The language editor is not offered when myVersion is "SS".
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim form_language As New Frm_language

                form_language.Location = New Point(myScreenX, myScreenY)
                form_language.ShowDialog()
                form_language.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_seekinvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is already turned into a Tab by the KeyDown handler. Marking the character handled
        ' stops it from being processed again.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Both date options show the date pickers and hide the text box. Every option other than 6
    ''' sets ChkDoc.Enabled back to True.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        TxtSeek.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        LbBeginday.Visible = True
        LbEndday.Visible = True
        ChkDoc.Enabled = True
    End Sub
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        TxtSeek.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        LbBeginday.Visible = True
        LbEndday.Visible = True
        ChkDoc.Enabled = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        TxtSeek.Visible = True
        ' The text options clear TxtSeek on each change. Text typed for one field is not carried
        ' over to another.
        TxtSeek.Text = ""
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        ChkDoc.Enabled = True
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        TxtSeek.Visible = True
        TxtSeek.Text = ""
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        ChkDoc.Enabled = True
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        TxtSeek.Visible = True
        TxtSeek.Text = ""
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        ChkDoc.Enabled = True
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        TxtSeek.Visible = True
        TxtSeek.Text = ""
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False
        ' A ticked, disabled ChkDoc reflects that option 6's query always requires a linked
        ' Refarinvoice. After leaving option 6 the box stays ticked until the user changes it or
        ' ClearText runs.
        ChkDoc.Checked = True
        ChkDoc.Enabled = False
    End Sub

    Private Sub ChkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAll.CheckedChanged

        ' Writes Y or N into the Chkselect cell of every row the grid view currently shows.
        For i As Integer = 0 To GridView.RowCount - 1
            If ChkAll.Checked Then
                GridView.SetRowCellValue(i, GridView.Columns("Chkselect"), "Y")
            Else
                GridView.SetRowCellValue(i, GridView.Columns("Chkselect"), "N")
            End If
        Next
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SelectData()
    End Sub

    ''' <summary>
    ''' Reloads an empty Arcard table into myDataset, which discards rows added by any earlier call.
    ''' It then appends one new row for each grid row whose Chkselect is "Y".
    ''' </summary>
    Private Sub SelectData()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sql As String = ""
        Dim RowAdd As DataRow
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Same idea as SetTemp's query, but the filter is on Refdoc: only the column layout is
            ' wanted, with no rows.
            sql = " Select * From Arcard Where Refdoc ='XXXXBLANKXXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(sql, myConn)}
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(sql, myConn)}
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sql, myConn)}
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Arcard")
            myConn.Close()

            For i As Integer = 0 To GridView.RowCount - 1
                If GridView.GetRowCellValue(i, GridView.Columns("Chkselect")) = "Y" Then
                    RowAdd = myDataset.Tables("Arcard").NewRow
                    ' Copies the twelve listed columns, Item through Totalcredit. Other Arcard
                    ' columns in the new row keep their DataTable defaults.
                    RowAdd("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                    RowAdd("Days") = GridView.GetRowCellValue(i, GridView.Columns("Days"))
                    RowAdd("Times") = GridView.GetRowCellValue(i, GridView.Columns("Times"))
                    RowAdd("Refdoc") = GridView.GetRowCellValue(i, GridView.Columns("Refdoc"))
                    RowAdd("Taxdoc") = GridView.GetRowCellValue(i, GridView.Columns("Taxdoc"))
                    RowAdd("Dateline") = GridView.GetRowCellValue(i, GridView.Columns("Dateline"))
                    RowAdd("Part") = GridView.GetRowCellValue(i, GridView.Columns("Part"))
                    RowAdd("Totalmoney") = GridView.GetRowCellValue(i, GridView.Columns("Totalmoney"))
                    RowAdd("Totalpayment") = GridView.GetRowCellValue(i, GridView.Columns("Totalpayment"))
                    RowAdd("Totalreduce") = GridView.GetRowCellValue(i, GridView.Columns("Totalreduce"))
                    RowAdd("Totaladd") = GridView.GetRowCellValue(i, GridView.Columns("Totaladd"))
                    RowAdd("Totalcredit") = GridView.GetRowCellValue(i, GridView.Columns("Totalcredit"))
                    ' Rows are added in grid order. Example: if grid rows 0 and 2 are ticked,
                    ' myDataset gets two rows in that order.
                    myDataset.Tables("Arcard").Rows.Add(RowAdd)
                End If
            Next
            ' The form closes only after every ticked row has been copied. On an exception it
            ' stays open and shows the warning.
            Me.Close()
        Catch myerror As Exception
            MessageBox.Show(mErrorMsg & myerror.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub RpChkselect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RpChkselect.CheckedChanged
        ' Moving focus to the next row and back, then closing the editor, is meant to post the
        ' clicked tick box to the underlying row. SeekData's data then shows the new Y or N before
        ' SelectData reads it.
        Dim Orw As Integer = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = Orw
        GridView.CloseEditor()
    End Sub
End Class
