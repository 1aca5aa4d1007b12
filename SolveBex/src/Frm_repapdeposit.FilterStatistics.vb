' Lets the user pick one of six report modes with radio buttons, compute a yearly deposit total
' and document count for the current branch, and then draw two charts. Each radio handler rebuilds
' the filter area by showing, hiding and placing the date-range and code-range controls. The two
' lookup buttons open a modal search form picked by the checked mode and copy its result from the
' shared myFormParameterStrA into the matching range box. The generate button runs the statistics
' query and then both chart routines, in that order.
Partial Public Class Frm_repapdeposit
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Modes 1 and 4 use only the begin and end date fields. The code-range boxes are blanked as
    ''' well as hidden, so no value left over from another mode stays in them. The handler does not
    ''' test RadioButton1.Checked, so it runs both when this button is checked and when it is
    ''' unchecked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
    End Sub

    ''' <summary>
    ''' Modes 2 and 5 add a second pair of rows under the date rows. Labels sit at y 79 and 106
    ''' below the date labels at 27 and 53. Each text box is 3 pixels higher than its label (76
    ''' against 79), and the lookup buttons are at x 857, to the right of the boxes at x 697.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 79)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 106)
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 76)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 102)
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 74)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 101)
    End Sub

    ''' <summary>
    ''' Modes 3 and 6 use the same boxes and lookup buttons as modes 2 and 5 but swap in the LbUser
    ''' labels at the same positions. The range boxes are shared between both kinds of code, which
    ''' is why every mode switch clears them.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = True
        LbUserbegin.Location = New Point(590, 79)
        LbUserend.Visible = True
        LbUserend.Location = New Point(590, 106)
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 76)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 102)
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 74)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 101)
    End Sub

    ''' <summary>
    ''' Same layout as mode 1.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
    End Sub

    ''' <summary>
    ''' Same layout as mode 2.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 79)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 106)
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 76)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 102)
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 74)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 101)
    End Sub

    ''' <summary>
    ''' Same layout as mode 3.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = True
        LbUserbegin.Location = New Point(590, 79)
        LbUserend.Visible = True
        LbUserend.Location = New Point(590, 106)
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 76)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 102)
        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(857, 74)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(857, 101)
    End Sub

    ''' <summary>
    ''' Picks the search form from the checked mode: modes 2 and 5 open Frm_seekapcode, and modes 3
    ''' and 6 open Frm_seekusercode. ShowDialog blocks until that form closes, so the result is read
    ''' only after the user is done. A form shown with ShowDialog is not disposed when it closes,
    ''' which is why Dispose is called here.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Then
            Dim frmx As New Frm_seekapcode
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it. Any
            ' other value keeps the dialog's default position.
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim frmx As New Frm_seekusercode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If


        If RadioButton5.Checked = True Then
            Dim frmx As New Frm_seekapcode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If
        If RadioButton6.Checked = True Then
            Dim frmx As New Frm_seekusercode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If
        ' The search form hands back its pick through the shared myFormParameterStrA. A blank or
        ' whitespace-only value leaves the current text in the box unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click but writes the picked value into the end-of-range box.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim frmx As New Frm_seekapcode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim frmx As New Frm_seekusercode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If

        If RadioButton5.Checked = True Then
            Dim frmx As New Frm_seekapcode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If
        If RadioButton6.Checked = True Then
            Dim frmx As New Frm_seekusercode
            If myFormSize = "ORG" Then frmx.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmx.StartPosition = FormStartPosition.CenterScreen
            frmx.ShowDialog(Me)
            frmx.Dispose()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Runs the statistics before the two charts. StatisticalData catches its own errors, so the
    ''' chart calls still run when it fails or exits early.
    ''' </summary>
    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        Call StatisticalData()
        Call GenChartSummaryofprofit()
        Call GenChartTopSuppliers()
    End Sub

    ''' <summary>
    ''' Opens a connection for the configured provider and runs two queries over Apdeposithead for
    ''' one whole year and the current branch: the sum of Totaldeposit and the count of Docno. Both
    ''' results are written into the summary text boxes.
    ''' </summary>
    Private Sub StatisticalData()
        ' A blank year exits without a message. A non-numeric year fails at CInt inside the Try
        ' and is reported in the message box.
        If Trim(TxtYearchart.Text).Length = 0 Then Exit Sub
        ' 0 selects OleDb, 1 SqlClient and 2 MySQL. Any other value creates nothing, so the
        ' connection and command objects from an earlier call are used as they are.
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
        Dim myStr As String = ""
        Dim myInteger As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The ConnectionString of an ADO.NET connection cannot be changed while it is
                ' open, so an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
                'หาจำนวนเงินรวมทั้งสิ้น
                Dim myYear As Integer = CInt(TxtYearchart.Text)
                Dim bYear As Integer = CInt(TxtYearchart.Text)
                ' A year above 2500 is shifted down by 543, so 2567 becomes 2024, while 2024 stays
                ' 2024. Both variables get the same value, so the range begins and ends in the
                ' same year.
                If myYear > 2500 Then myYear = myYear - 543
                If bYear > 2500 Then bYear = bYear - 543
                ' The date is parsed with the invariant culture, so the local culture cannot
                ' change how the text is read. For year 2024 the text is "01/01/2024".
                Dim beginDate As Date = Date.ParseExact("01" & "/" + 1.ToString("00") + "/" + myYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' December always has 31 days, so lastDate is 31 December. A year outside 1 to
                ' 9999 throws here and is reported by the Catch.
                Dim nDaysYear As Integer = Date.DaysInMonth(bYear, 12)
                Dim lastDate As Date = Date.ParseExact(nDaysYear.ToString & "/" + 12.ToString("00") + "/" + bYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim myGrandtotal As Decimal = 0
                Dim myTotaldoc As Decimal = 0
                ' OleDb binds parameters by position with "?", while SqlClient and MySQL match the
                ' named @BranchNo. The parameter is named @BranchNo in every case, and OleDb
                ' ignores the name.
                Dim myParamName As String = If(myDatabasetype = 0, "?", "@BranchNo")
                myStr = "Select Sum(Totaldeposit) As Grandtotal From Apdeposithead "
                ' Between is inclusive, so rows on both 1 January and 31 December are counted.
                myStr = myStr & " Where Days Between " & SeekDate(beginDate.Date) & " And " & SeekDate(lastDate.Date) & " "
                myStr = myStr & " And BranchNo=" & myParamName & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStr
                    .Connection = myConn
                    .Parameters.Clear()
                    ' The parameter is held as a late-bound Object so the same code works with all
                    ' three providers' command types. Appending "" turns a Nothing branch number
                    ' into an empty string.
                    Dim myParam As Object = .CreateParameter()
                    myParam.ParameterName = "@BranchNo"
                    myParam.Value = myBranchNo & ""
                    .Parameters.Add(myParam)
                End With
                ' An aggregate query returns a single row even when nothing matches. In that case
                ' Sum returns NULL, which is mapped to 0 below.
                mySqldr = myCmd.ExecuteReader
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                        myGrandtotal = mySqldr.Item("Grandtotal")
                    Else
                        myGrandtotal = 0
                    End If
                End If
                ' The reader must be closed before the next ExecuteReader on the same connection.
                mySqldr.Close()
                'หาจำนวนครั้ง
                myStr = "Select Count(Docno) As Totaldoc From Apdeposithead "
                myStr = myStr & " Where Days Between " & SeekDate(beginDate.Date) & " And " & SeekDate(lastDate.Date) & " "
                myStr = myStr & " And BranchNo=" & myParamName & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStr
                    .Connection = myConn
                    .Parameters.Clear()
                    Dim myParam As Object = .CreateParameter()
                    myParam.ParameterName = "@BranchNo"
                    myParam.Value = myBranchNo & ""
                    .Parameters.Add(myParam)
                End With
                mySqldr = myCmd.ExecuteReader
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                        ' Count returns an integer type that is converted implicitly to Decimal
                        ' here.
                        myTotaldoc = mySqldr.Item("Totaldoc")
                    Else
                        myTotaldoc = 0
                    End If
                End If
                mySqldr.Close()
                myCmd.Parameters.Clear()
                'แสดงผล
                TxtGrandtotal.Text = myGrandtotal.ToString("N2")
                TxtTotaldoc.Text = myTotaldoc.ToString("N0")
                ' This closes the connection on success. The Finally closes it again on every
                ' path, and calling Close on a closed ADO.NET connection has no effect.
                .Close()
            End With
        Catch ex As Exception
            ' On failure the summary boxes keep whatever they showed before, because they are set
            ' only after both queries succeed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Resets the wait cursor however the method ends.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
