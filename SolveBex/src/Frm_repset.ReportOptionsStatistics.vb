' Drives a report-settings form. Eight radio buttons each pick a report mode and decide which
' labels, text boxes, the location combo and the seek buttons are shown and where they sit, and
' each also resets the progress bar. The two seek buttons open a modal code-lookup dialog chosen
' by the current mode, then copy the shared string myFormParameterStrA into the begin or end text
' box. The sale-year button fills two count boxes from the Sethead table and then runs two chart
' routines. The counting opens the shared myConn with myStrConn and runs two queries one after the
' other through myCmd and mySqldr. It closes the connection in a Finally block.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repset
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Date-range-only mode: just the begin and end day fields stay visible. The handler does not
    ''' test RadioButton1.Checked, so it also runs when this button is being cleared. Each mode
    ''' handler sets Visible on the same set of controls, so the handler that runs last decides what
    ''' the user sees.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbYear.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' Clearing both code boxes on every mode change keeps a code picked in one mode from
        ' carrying over when another mode reuses the same text boxes.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False
        ' Each mode change starts the progress bar over from zero.
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus a begin/end code pair, looked up through Frm_seekprojectcode.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbYear.Visible = False
        ' These Location writes are needed because RadioButton7 and RadioButton8 move the same
        ' controls up to the y=33/y=30 row. Without them, switching back from those modes would
        ' leave the fields at the top instead of in the y=85/y=112 rows.
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Location = New Point(590, 112)
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtYear.Visible = False
        TxtMultibegin.Location = New Point(695, 82)
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Location = New Point(857, 107)

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Reuses TxtMultibegin and TxtMultiend for a begin/end code pair but shows the LbStbegin and
    ''' LbStend labels instead. The seek buttons then open Frm_seekstcode.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = True
        LbStend.Visible = True
        LbLocationmain.Visible = False
        LbStbegin.Location = New Point(590, 85)
        LbStend.Location = New Point(590, 112)
        LbYear.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtYear.Visible = False
        TxtMultibegin.Location = New Point(695, 82)
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Location = New Point(857, 107)

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus a single location chosen in ComboLocationmain, which takes the first code
    ''' row at x=695, with BtnRefreshLocation beside it where BtnSeekBegin sits in other modes.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = True
        LbLocationmain.Location = New Point(590, 85)
        LbYear.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(695, 82)
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 80)
        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date-range-only mode with the same visible controls as RadioButton1.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbYear.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        TxtYear.Visible = False
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False
        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Same layout and the same lookup dialog as RadioButton2 within this file.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbYear.Visible = False
        LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Location = New Point(590, 112)
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        TxtYear.Visible = False
        TxtMultibegin.Location = New Point(695, 82)
        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Location = New Point(857, 107)

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Hides the day fields and shows one code box plus a year box in the top two rows (y=30 and
    ''' y=56). Only BtnSeekBegin is offered, and it is moved up to y=28 to line up with them.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = True
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbYear.Visible = True
        LbMultibegin.Location = New Point(590, 33)
        LbYear.Location = New Point(590, 59)

        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = False
        LbLocationmain.Visible = False
        TxtYear.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtYear.Location = New Point(695, 56)

        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New Point(857, 28)

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same top-row layout as RadioButton7, but labelled with LbStbegin, and BtnSeekBegin opens
    ''' Frm_seekstcode instead of Frm_seekprojectcode.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = True
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbYear.Visible = True
        LbStbegin.Location = New Point(590, 33)
        LbYear.Location = New Point(590, 59)
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = False
        LbLocationmain.Visible = False
        TxtYear.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtYear.Location = New Point(695, 56)

        ComboLocationmain.Visible = False
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False
        BtnSeekBegin.Location = New Point(857, 28)


        ProgressBar.Value = 0
    End Sub
    ''' <summary>
    ''' Picks the lookup dialog from the checked mode: Frm_seekprojectcode for RadioButton2, 6 and
    ''' 7, Frm_seekstcode for RadioButton3 and 8. After the modal dialog returns, the result is read
    ''' from myFormParameterStrA.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Then
            Dim myfrm As Frm_seekprojectcode
            myfrm = New Frm_seekprojectcode
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it. Any
            ' other value leaves the dialog's own start position.
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            ' A form shown with ShowDialog is only hidden when closed, so it is disposed here
            ' explicitly.
            myfrm.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim myfrm As Frm_seekstcode
            myfrm = New Frm_seekstcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        If RadioButton6.Checked = True Then
            Dim myfrm As Frm_seekprojectcode
            myfrm = New Frm_seekprojectcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        If RadioButton7.Checked = True Then
            Dim myfrm As Frm_seekprojectcode
            myfrm = New Frm_seekprojectcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        If RadioButton8.Checked = True Then
            Dim myfrm As Frm_seekstcode
            myfrm = New Frm_seekstcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        ' A blank or all-space result leaves TxtMultibegin unchanged, so cancelling the lookup
        ' keeps the code already entered.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If

    End Sub

    ''' <summary>
    ''' Covers only the modes that show BtnSeekEnd (RadioButton2, 3 and 6) and writes the picked
    ''' code into TxtMultiend by the same rules as BtnSeekBegin_Click.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim myfrm As Frm_seekprojectcode
            myfrm = New Frm_seekprojectcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim myfrm As Frm_seekstcode
            myfrm = New Frm_seekstcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        If RadioButton6.Checked = True Then
            Dim myfrm As Frm_seekprojectcode
            myfrm = New Frm_seekprojectcode
            If myFormSize = "ORG" Then
                myfrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myfrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myfrm.ShowDialog(Me)
            myfrm.Dispose()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub
    ''' <summary>
    ''' The Exit Sub in StatisticalData returns only from that method, so the two chart routines
    ''' still run after an empty-year warning.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        Call StatisticalData()
        Call GenChartYearSetdoc()
        Call GenChartTop5ProductSet()
    End Sub
    ''' <summary>
    ''' Counts the Sethead rows for the year in TxtSaleyear and the current branch, plus the number
    ''' of distinct Setcode values among them. It shows both counts in TxtTotaldoc and
    ''' TxtTotalSetcode.
    ''' </summary>
    Private Sub StatisticalData()
        Dim mysql As String
        Dim totalRows As Integer
        Dim Totalset As Integer
        Dim myBgDate As Date
        Dim myEnDate As Date
        Dim mybgYear As Integer
        Dim myenyear As Integer
        Dim myMaxday As Integer
        Dim myMonth As Integer
        ' An empty or all-space year shows the not-found warning and stops before any connection
        ' is opened.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Creates a connection and command for the provider chosen by myDatabasetype (0, 1 or 2).
        ' Any other value leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2 : myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mysql = ""
        myMonth = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The ConnectionString of an open ADO.NET connection cannot be changed, so an
                ' already-open shared connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The text is converted to Integer implicitly. A non-numeric year throws, and the
            ' Catch block reports it with mErrorMsg.
            mybgYear = TxtSaleyear.Text
            myenyear = TxtSaleyear.Text
            ' A year above 2500 is shifted down by 543, so 2567 becomes 2024 while 2024 is used as
            ' entered.
            If mybgYear > 2500 Then
                mybgYear = mybgYear - 543
            End If
            If myenyear > 2500 Then
                myenyear = myenyear - 543
            End If
            ' Builds the whole calendar year. For 2024 the range is 01/01/2024 to 31/12/2024,
            ' where 31 comes from DaysInMonth(2024, 12). The invariant-culture parse keeps the
            ' dd/MM/yyyy pattern independent of the machine's culture.
            myBgDate = Date.ParseExact("01/" + 1.ToString("00") + "/" + mybgYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            myMaxday = System.DateTime.DaysInMonth(myenyear, 12)
            myEnDate = Date.ParseExact(myMaxday.ToString + "/" + 12.ToString("00") + "/" + myenyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            mysql = "Select Count(*) As Totaldoc From Sethead "
            ' Whatever SeekDate returns for each date is spliced straight into the SQL text. Any
            ' quote in the branch number is doubled, so a value like A'B becomes A''B inside the
            ' literal.
            mysql = mysql & " Where Days Between " & SeekDate(myBgDate.Date) & " And " & SeekDate(myEnDate.Date) & " "
            mysql = mysql & " And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' If Read finds no row, totalRows keeps its default of 0. A DBNull count is also
            ' turned into 0.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                    totalRows = mySqldr.Item("Totaldoc")
                Else
                    totalRows = 0
                End If
            End If
            ' The reader must be closed before the next ExecuteReader on the same connection,
            ' because providers such as SqlClient (without MARS) and MySQL allow only one open
            ' reader per connection.
            mySqldr.Close()

            ' Counting DISTINCT Setcode is done through a derived table, which needs the alias
            ' DistinctSetcodes so the outer Count(*) can select from it.
            mysql = "Select Count(*) As Totalset From (SELECT DISTINCT Setcode FROM Sethead"
            mysql = mysql & " Where Days Between " & SeekDate(myBgDate.Date) & " And " & SeekDate(myEnDate.Date) & " "
            mysql = mysql & " And BranchNo='" & Replace(myBranchNo, "'", "''") & "' ) AS DistinctSetcodes "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalset")) Then
                    Totalset = mySqldr.Item("Totalset")
                Else
                    Totalset = 0
                End If
            End If

            mySqldr.Close()
            ' The N0 format adds the current culture's group separators with no decimals, so 12345
            ' shows as 12,345 under an English culture.
            TxtTotaldoc.Text = totalRows.ToString("N0")
            TxtTotalSetcode.Text = Totalset.ToString("N0")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success and on failure, so the wait cursor is always cleared and the
            ' connection closed, even when a query throws.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
