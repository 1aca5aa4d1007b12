' Handles the criteria panel and yearly summary of a transfer report form. Each radio button's
' handler shows the criteria controls for one kind of report and places them on the form. The two
' seek buttons open a modal lookup, which hands its pick back through the shared
' myFormParameterStrA. The generate button runs StatisticalData and then two chart routines.
' StatisticalData uses the shared myConn, myCmd and mySqldr, built for the provider chosen by
' myDatabasetype, to count the branch's transfer documents in one calendar year and all
' Locationcode rows.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Globalization

Imports DevExpress.XtraEditors

Imports DevExpress.Utils
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing


Partial Public Class Frm_reptransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes only this form; connections opened by the statistics code are closed in its own
    ''' Finally block.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' None of the handlers reads Checked, so each one also runs when its button is unchecked. Each
    ''' sets the visibility of every criteria control rather than toggling a few, so the layout
    ''' shown is the one from whichever handler ran last. This layout shows only the day range and
    ''' hides the code, location, group and year inputs.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.LbStbegin.Visible = False
        Me.LbStend.Visible = False
        Me.LbLocationmain.Visible = False
        Me.LbStgroupcode.Visible = False
        Me.LbYear.Visible = False

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        ' Clearing both range boxes stops a code picked under an earlier option from carrying over
        ' into this one.
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = False
        Me.TxtMultiend.Visible = False
        Me.TxtYear.Visible = False
        Me.ComboLocationmain.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.BtnSeekBegin.Visible = False
        Me.BtnSeekEnd.Visible = False
        Me.BtnRefreshLocation.Visible = False
        Me.BtnRefreshgroup.Visible = False

    End Sub

    ''' <summary>
    ''' Shows the day range plus a begin/end code range, with the Stbegin/Stend labels and the two
    ''' seek buttons. BtnSeekBegin and BtnSeekEnd open Frm_seekstcode for this option.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.LbStbegin.Visible = True
        Me.LbStend.Visible = True
        Me.LbLocationmain.Visible = False
        Me.LbYear.Visible = False
        Me.LbStgroupcode.Visible = False
        ' Labels, box and buttons share a column grid with RadioButton3, 4, 5 and 6: labels at
        ' x=590, inputs at x=693 and buttons at x=857. The rows are at y=85/82/80 and 112/107, so
        ' the same slot is reused whichever option is active.
        Me.LbStbegin.Location = New Point(590, 85)
        Me.LbStend.Location = New Point(590, 112)

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = True
        Me.TxtMultiend.Visible = True
        Me.TxtYear.Visible = False
        ' Only TxtMultibegin is moved; TxtMultiend keeps its designer position.
        Me.TxtMultibegin.Location = New Point(693, 82)
        Me.ComboLocationmain.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.BtnSeekBegin.Visible = True
        Me.BtnSeekEnd.Visible = True
        Me.BtnRefreshLocation.Visible = False
        Me.BtnRefreshgroup.Visible = False
        Me.BtnSeekBegin.Location = New Point(857, 80)
        Me.BtnSeekEnd.Location = New Point(857, 107)

    End Sub

    ''' <summary>
    ''' Same range controls as RadioButton2, but with the Multibegin/Multiend labels. Here the seek
    ''' buttons open Frm_seekpersoncode instead.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = True
        Me.LbMultiend.Visible = True
        Me.LbStbegin.Visible = False
        Me.LbStend.Visible = False
        Me.LbLocationmain.Visible = False
        Me.LbStgroupcode.Visible = False
        Me.LbYear.Visible = False
        Me.LbMultibegin.Location = New Point(590, 85)
        Me.LbMultiend.Location = New Point(590, 112)

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = True
        Me.TxtMultiend.Visible = True
        Me.TxtYear.Visible = False
        Me.TxtMultibegin.Location = New Point(693, 82)
        Me.ComboLocationmain.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.BtnSeekBegin.Visible = True
        Me.BtnSeekEnd.Visible = True
        Me.BtnRefreshLocation.Visible = False
        Me.BtnRefreshgroup.Visible = False
        Me.BtnSeekBegin.Location = New Point(857, 80)
        Me.BtnSeekEnd.Location = New Point(857, 107)

    End Sub

    ''' <summary>
    ''' Shows a single location combo with its refresh button in the shared slot and hides the range
    ''' controls. RadioButton5 produces the identical layout.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.LbStbegin.Visible = False
        Me.LbStend.Visible = False
        Me.LbLocationmain.Visible = True
        Me.LbStgroupcode.Visible = False
        Me.LbLocationmain.Location = New Point(590, 85)

        Me.LbYear.Visible = False

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = False
        Me.TxtMultiend.Visible = False
        Me.TxtYear.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.ComboLocationmain.Visible = True
        Me.ComboLocationmain.Location = New Point(693, 82)
        Me.BtnSeekBegin.Visible = False
        Me.BtnSeekEnd.Visible = False
        Me.BtnRefreshgroup.Visible = False
        Me.BtnRefreshLocation.Visible = True
        Me.BtnRefreshLocation.Location = New Point(857, 80)
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.LbStbegin.Visible = False
        Me.LbStend.Visible = False
        Me.LbStgroupcode.Visible = False
        Me.LbLocationmain.Visible = True
        Me.LbLocationmain.Location = New Point(590, 85)
        Me.LbYear.Visible = False

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = False
        Me.TxtMultiend.Visible = False
        Me.TxtYear.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.ComboLocationmain.Visible = True
        Me.ComboLocationmain.Location = New Point(693, 82)
        Me.BtnSeekBegin.Visible = False
        Me.BtnSeekEnd.Visible = False
        Me.BtnRefreshgroup.Visible = False
        Me.BtnRefreshLocation.Visible = True
        Me.BtnRefreshLocation.Location = New Point(857, 80)

    End Sub

    ''' <summary>
    ''' Like the location layout, but shows the group combo and its refresh button in the same slot.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.LbStbegin.Visible = False
        Me.LbStend.Visible = False
        Me.LbLocationmain.Visible = False
        Me.LbStgroupcode.Visible = True
        Me.LbStgroupcode.Location = New Point(590, 85)
        Me.LbYear.Visible = False

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = False
        Me.TxtMultiend.Visible = False
        Me.TxtYear.Visible = False
        Me.ComboLocationmain.Visible = False
        Me.ComboStgroupcode.Visible = True
        Me.ComboStgroupcode.Location = New Point(693, 82)
        Me.BtnSeekBegin.Visible = False
        Me.BtnSeekEnd.Visible = False
        Me.BtnRefreshgroup.Visible = True
        Me.BtnRefreshLocation.Visible = False
        Me.BtnRefreshgroup.Location = New Point(857, 80)

    End Sub

    ''' <summary>
    ''' Identical layout to RadioButton1: day range only.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.LbMultibegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.LbStbegin.Visible = False
        Me.LbStend.Visible = False
        Me.LbLocationmain.Visible = False
        Me.LbStgroupcode.Visible = False
        Me.LbYear.Visible = False

        Me.TxtBeginday.Visible = True
        Me.TxtEndday.Visible = True
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMultibegin.Visible = False
        Me.TxtMultiend.Visible = False
        Me.TxtYear.Visible = False
        Me.ComboLocationmain.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.BtnSeekBegin.Visible = False
        Me.BtnSeekEnd.Visible = False
        Me.BtnRefreshLocation.Visible = False
        Me.BtnRefreshgroup.Visible = False

    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the active option, modally. The dialog reports its choice
    ''' through myFormParameterStrA, which is read once the dialog is closed and disposed.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Then
            Dim FormSeek As New Frm_seekstcode
            ' With "ORG" the dialog opens at the saved screen coordinates, and with "FHD" it is
            ' centred. Any other value leaves the form's default start position.
            If myFormSize = "ORG" Then
                FormSeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                FormSeek.StartPosition = FormStartPosition.CenterScreen
            End If
            FormSeek.ShowDialog(Me)
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here explicitly.
            FormSeek.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim FormseekC As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                FormseekC.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                FormseekC.StartPosition = FormStartPosition.CenterScreen
            End If
            FormseekC.ShowDialog(Me)
            FormseekC.Dispose()
        End If
        ' Runs whichever branch ran. A blank or empty value leaves the begin box unchanged, so
        ' cancelling a lookup keeps the earlier entry.
        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click, but writes the picked value into the end-of-range box.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim FormSeek As New Frm_seekstcode
            If myFormSize = "ORG" Then
                FormSeek.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                FormSeek.StartPosition = FormStartPosition.CenterScreen
            End If
            FormSeek.ShowDialog(Me)
            FormSeek.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim FormseekC As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                FormseekC.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                FormseekC.StartPosition = FormStartPosition.CenterScreen
            End If
            FormseekC.ShowDialog(Me)
            FormseekC.Dispose()
        End If

        If Trim(myFormParameterStrA).Length > 0 Then
            Me.TxtMultiend.Text = myFormParameterStrA
        End If


    End Sub


    ''' <summary>
    ''' Runs the three steps in order. StatisticalData returning early on an empty year does not
    ''' stop the two chart calls that follow.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        Call StatisticalData()
        Call GenChartYearTransferdoc()
        Call GenChartTop5ProductTr()
    End Sub

    ''' <summary>
    ''' Fills TxtTotaldoc and TxtTotalcode for the year typed in TxtSaleyear. Any failure, including
    ''' a non-numeric year in CInt, is caught and shown as a warning with mErrorMsg.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(Me.TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Builds the connection and command as matching provider types, so that the later
        ' CreateParameter and ExecuteReader calls resolve to that provider.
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
        Dim StrSql As String = ""
        Dim Mybegindate As Date
        Dim Myenddate As Date
        Dim Mylengthday As Integer
        Dim Totalall As Decimal
        Dim Pyear As Integer
        Dim Nyear As Integer
        Dim Totaldoc As Integer
        Dim Indexno As Integer = 0
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                ' Closes a connection left open by an earlier call before its connection string is
                ' replaced, because the string can't be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Pyear = CInt(Me.TxtSaleyear.Text)
            Nyear = CInt(Me.TxtSaleyear.Text)

            ' Years above 2500 are shifted down by 543 before the dates are built. For example,
            ' 2566 becomes 2023, while 2023 is left as it is.
            If Pyear > 2500 Then Pyear = Pyear - 543
            If Nyear > 2500 Then Nyear = Nyear - 543
            ' For 2023 this builds 01/01/2023, and DaysInMonth(2023, 12) = 31 gives the end date
            ' 31/12/2023, so the range covers the whole year. InvariantCulture keeps the parsing
            ' independent of the machine's date settings.
            Mybegindate = Date.ParseExact("01" & "/" & 1.ToString("00") & "/" & Pyear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            Mylengthday = Date.DaysInMonth(Nyear, 12)
            Myenddate = Date.ParseExact(Mylengthday.ToString & "/" & 12.ToString("00") & "/" & Nyear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            Totalall = 0

            StrSql = "Select Count(*) As Totaldoc From Transferhead "
            StrSql = StrSql & " Where Days Between " & SeekDate(Mybegindate.Date) & " And " & SeekDate(Myenddate.Date) & " "
            ' OleDb binds parameters by position, so it uses "?" and ignores the name. SqlClient
            ' and MySql bind by the name @BranchNo, which must match the ParameterName set below.
            StrSql = StrSql & " And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Parameters.Clear()
                ' The parameter is held as Object, so its properties are set through late binding,
                ' which works across all three provider types.
                Dim BranchParam As Object = .CreateParameter()
                BranchParam.ParameterName = "@BranchNo"
                BranchParam.Value = myBranchNo
                .Parameters.Add(BranchParam)
                mySqldr = .ExecuteReader
            End With
            ' Count(*) returns a row even when nothing matches, so Read gives a 0 for an empty
            ' year. If no row came back, Totaldoc keeps its default of 0.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                    Totaldoc = mySqldr.Item("Totaldoc")
                Else
                    Totaldoc = 0
                End If
            End If
            mySqldr.Close()

            ' This count has no date or branch filter. It counts every row in Locationcode, and
            ' Parameters.Clear removes the branch parameter left from the previous query.
            StrSql = "Select Count(*) As Totalall From Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myConn
                .Parameters.Clear()
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalall")) Then
                    Totalall = mySqldr.Item("Totalall")
                Else
                    Totalall = 0
                End If
            End If
            mySqldr.Close()

            ' "N0" adds group separators and no decimals, so 1234 shows as "1,234" in the current
            ' culture.
            Me.TxtTotaldoc.Text = Totaldoc.ToString("N0")
            Me.TxtTotalcode.Text = Totalall.ToString("N0")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Runs on success and on error, so the connection is closed and the wait cursor
            ' restored even after an exception.
            myConn.Close()
        End Try

    End Sub

End Class
