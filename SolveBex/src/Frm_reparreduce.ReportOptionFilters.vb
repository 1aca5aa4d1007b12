' Lays out and reads the filter controls of this report form. Each of the nine radio buttons
' rebuilds one layout: the day range rows always show, and at most one extra filter sits below
' them. That filter is either a code range in the shared TxtMultibegin and TxtMultiend boxes with
' their picker buttons, or one of the sale type, tax type or location combo boxes. The picker
' buttons open a modal search form and then copy myFormParameterStrA into a box. SetLocationcode
' fills the location combo in "code = description" form, which GetLocationcode and its sale and
' tax twins parse back into a bare code. BtnGen runs the statistics and then two chart builders in
' sequence.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Management
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only the begin and end day rows and hides every other filter control. Labels sit at x
    ''' 590 and inputs at x 697, with each input 3 pixels above its label (24 against 27, 50 against
    ''' 53) so the text lines up, and each further row adds 26 pixels. The handler doesn't test
    ''' Checked, so it also runs when RadioButton1 is being unchecked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        ' Every layout clears both code boxes because the AR code range and the user code range
        ' share them. Without this, a code picked under one mode would carry over as a filter
        ' value under another.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the AR code range as the third and fourth rows: labels at y 79 and 105, text boxes at y
    ''' 76 and 102. The picker buttons sit at x 857, 2 pixels above the boxes (74 and 100).
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 79)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 105)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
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
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the sale type combo on the third row at y 76, under its label at y 79. The shared code
    ''' boxes are cleared and hidden, so GetSaletype is the only extra filter this layout exposes.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Location = New Point(590, 79)
        LbSaletype.Visible = True
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = True
        ComboSaletype.Location = New Point(697, 76)
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Adds the tax type combo on the third row, in the same place the sale type and location
    ''' combos use in their own layouts. The code boxes are cleared and hidden.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = True
        LbTaxtype.Location = New Point(590, 79)
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = True
        ComboTaxtype.Location = New Point(697, 76)
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Produces exactly the same layout as RadioButton1: the day range only, with the code boxes
    ''' emptied.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Produces the same layout as RadioButton2: AR code labels over the shared code boxes, with
    ''' both picker buttons visible.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbArcodeBegin.Visible = True
        LbArcodeBegin.Location = New Point(590, 79)
        LbArcodeEnd.Visible = True
        LbArcodeEnd.Location = New Point(590, 105)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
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
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the location combo on the third row and puts BtnRefreshLocation beside it at (857,
    ''' 74), so the list can be reloaded through SetLocationcode without leaving this mode.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = True
        LbLocationmain.Location = New Point(590, 79)

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 76)

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 74)
    End Sub

    ''' <summary>
    ''' Uses the same code boxes and picker buttons as RadioButton2 but shows the user code labels
    ''' instead. The picker handlers test RadioButton8.Checked to open the user code search rather
    ''' than the AR code search.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)
        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = True
        LbUsercodeBegin.Location = New Point(590, 79)
        LbUsercodeEnd.Visible = True
        LbUsercodeEnd.Location = New Point(590, 105)

        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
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
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)
        BtnRefreshLocation.Visible = False
    End Sub

    ''' <summary>
    ''' Produces the same layout as RadioButton7: the location combo with its refresh button.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = True
        LbLocationmain.Location = New Point(590, 79)

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        ComboTaxtype.Visible = False
        ComboSaletype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 76)

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 74)
    End Sub

    ''' <summary>
    ''' Opens a search form modally and, once it closes, copies myFormParameterStrA into the begin
    ''' code box. RadioButton8 selects the user code search and every other mode gets the AR code
    ''' search. Among the layouts here, only 2, 6 and 8 make this button visible.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMultiBegincode.Click
        If RadioButton8.Checked = True Then
            Dim frmBsk As New Frm_seekusercode
            ' With myFormSize "ORG" the dialog opens at myScreenX, myScreenY; with "FHD" it is
            ' centered on screen; any other value keeps the dialog's own start position.
            If myFormSize = "ORG" Then frmBsk.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmBsk.StartPosition = FormStartPosition.CenterScreen
            frmBsk.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' after the dialog returns.
            frmBsk.Dispose()
        Else
            Dim frmBsk As New Frm_seekarcode
            If myFormSize = "ORG" Then frmBsk.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmBsk.StartPosition = FormStartPosition.CenterScreen
            frmBsk.ShowDialog(Me)
            frmBsk.Dispose()
        End If
        ' The value is read only after the dialog has returned. Trim makes a blank or space-only
        ' value count as empty, leaving the box's current text alone; otherwise the untrimmed
        ' value is copied.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultibegin.Text = myFormParameterStrA
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click for the end of the range, using the same RadioButton8 test and
    ''' dialog placement rules but writing into TxtMultiend.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMultiEndcode.Click
        If RadioButton8.Checked = True Then
            Dim frmBsk As New Frm_seekusercode
            If myFormSize = "ORG" Then frmBsk.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmBsk.StartPosition = FormStartPosition.CenterScreen
            frmBsk.ShowDialog(Me)
            frmBsk.Dispose()
        Else
            Dim frmBsk As New Frm_seekarcode
            If myFormSize = "ORG" Then frmBsk.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then frmBsk.StartPosition = FormStartPosition.CenterScreen
            frmBsk.ShowDialog(Me)
            frmBsk.Dispose()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultiend.Text = myFormParameterStrA
    End Sub

    ''' <summary>
    ''' Reloads the location combo from the Locationcode table. myDatabasetype picks the provider: 0
    ''' for OleDb, 1 for SQL Server, 2 for MySQL. Any other value leaves myConn and myCmd as they
    ''' were. The connection is opened with myStrConn and closed before the selection is set.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim mySql As String = ""
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' The connection object is built a second time here, replacing the one created above. The
        ' opened connection is therefore this one, and myCmd is bound to it below.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Rows come back ordered by Locationcode, so the combo lists codes in that order after
            ' the leading ALL entry.
            mySql = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' ALL is always added first, so the list is never empty after loading and index 0
            ' later selects it. Each row is added as "code = description", the form that
            ' GetLocationcode parses.
            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")
            While mySqldr.Read

                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))

            End While
            mySqldr.Close()
            myConn.Close()
            If ComboLocationmain.Items.Count > 0 Then
                ' When myWorkBranch is "Y", the loaded list, ALL included, is replaced by the
                ' single entry "myLocationcode = myBranchName", which index 0 then selects as the
                ' only choice.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ComboLocationmain.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' A failure while opening, querying or reading shows mErrorMsg followed by the
            ' exception text. The combo keeps whatever was added before the failure, and Finally
            ' still restores the cursor.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code part of the location combo text by scanning right to left, from the
    ''' second-to-last character, for "=". The loop doesn't stop at a match, so the leftmost "="
    ''' wins, and xCh - 2 also drops the space before it. Example: "01 = Main" has "=" at position
    ''' 4, so Mid(text, 1, 2) gives "01". "ALL", empty text or text with no "=" in the scanned
    ''' positions returns an empty string.
    ''' </summary>
    Public Function GetLocationcode() As String
        Dim xCh As Integer = 0
        GetLocationcode = ""
        For xCh = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, xCh, 1) = "=" Then
                GetLocationcode = Mid(ComboLocationmain.Text, 1, xCh - 2)
            End If
        Next
    End Function

    ''' <summary>
    ''' Parses ComboSaletype.Text the same way GetLocationcode parses the location text: the text
    ''' before the leftmost "=" minus one more character, or an empty string when there is none.
    ''' Example: "S1 = Credit" has "=" at position 4 and gives "S1".
    ''' </summary>
    Public Function GetSaletype() As String
        Dim xCh As Integer = 0
        GetSaletype = ""
        For xCh = ComboSaletype.Text.Length - 1 To 1 Step -1
            If Mid(ComboSaletype.Text, xCh, 1) = "=" Then
                GetSaletype = Mid(ComboSaletype.Text, 1, xCh - 2)
            End If
        Next
    End Function

    ''' <summary>
    ''' Parses ComboTaxtype.Text with the same right-to-left scan. The last character is never
    ''' examined, and text shorter than two characters skips the loop and returns an empty string.
    ''' </summary>
    Public Function GetTaxtype() As String
        Dim xCh As Integer = 0
        GetTaxtype = ""
        For xCh = ComboTaxtype.Text.Length - 1 To 1 Step -1
            If Mid(ComboTaxtype.Text, xCh, 1) = "=" Then
                GetTaxtype = Mid(ComboTaxtype.Text, 1, xCh - 2)
            End If
        Next
    End Function
    ''' <summary>
    ''' Reloads the location list on demand. This also resets the selection to index 0, either ALL
    ''' or the single branch entry.
    ''' </summary>
    Private Sub BtnRefreshLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub

    ''' <summary>
    ''' Runs StatisticalData first and then builds the monthly count chart and the monthly amount
    ''' chart, one call after another in this fixed order.
    ''' </summary>
    Private Sub BtnGen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        Call StatisticalData()
        Call GenChartMonthlycount()
        Call GenChartMonthlyamount()
    End Sub
End Class
