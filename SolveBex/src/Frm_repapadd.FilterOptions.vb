' Drives the filter panel of a report form and the loading of its location list. Each of nine
' radio buttons picks a report mode, then shows, hides and positions the matching inputs: a date
' range, always, plus a code range with search buttons, a buy-type, tax-type or location combo, or
' nothing extra. The search buttons open a modal lookup form and read the chosen code back from
' the shared myModule.myFormParameterStrA field. SetLocationcode fills the location combo through
' the connection, command and reader held in myModule, and the Get functions cut the code out of a
' "code = description" combo entry. BtnGen then runs the statistics step and the two chart
' builders.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date-range-only mode. The layout used by every handler puts labels at x=590 and inputs at
    ''' x=697, in rows 26 px apart (labels at y 27, 53, 79, 105 and inputs 3 px higher). The handler
    ''' does not test Checked, so it also runs when this button is being cleared, and the layout set
    ''' by whichever handler runs last is the one that stays.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False

        LbBuytype.Visible = False
        LbLocationmain.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)

        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)

        ' Code boxes are blanked on every mode change, even when they stay visible, so a range
        ' picked for one code type does not carry over into another.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""

        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False

        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

        ' A new mode starts with an empty progress bar.
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Date range plus a begin/end code range. The search buttons sit to the right of the range
    ''' boxes and open the AP code lookup, because RadioButton8 is not checked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False

        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 79)

        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 105)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False

        LbBuytype.Visible = False
        LbLocationmain.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)

        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""

        ' The code range takes the third and fourth rows (y 76 and 102), directly below the two
        ' date boxes.
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 76)

        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 102)

        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        ' The buttons sit at x=857, 2 px above their text boxes, so each lines up with the box it
        ' fills.
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)

        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)

        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Date range plus the buy-type combo in the third row. GetBuytype later reads the selected
    ''' code from this combo.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False

        LbBuytype.Visible = True
        LbBuytype.Location = New Point(590, 79)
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
        ComboBuytype.Visible = True
        ComboBuytype.Location = New Point(697, 76)
        ComboLocationmain.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the tax-type combo in the third row. GetTaxtype later reads the selected
    ''' code from this combo.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = True
        LbTaxtype.Location = New Point(590, 79)

        LbBuytype.Visible = False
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

        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Hides every optional filter and shows only the two date labels. Unlike the other handlers,
    ''' it leaves the visibility and position of TxtBeginday and TxtEndday as they are.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False

        LbBuytype.Visible = False
        LbLocationmain.Visible = False

        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""

        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False

        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Same layout as RadioButton2: date range plus a code range whose search buttons open the AP
    ''' code lookup.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 79)
        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 105)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False
        LbBuytype.Visible = False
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)

        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)

        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Date range plus the location combo. Its refresh button takes the slot at (857, 74) that
    ''' BtnMultiBegincode uses in the code-range modes.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False
        LbBuytype.Visible = False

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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 76)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        ' The refresh button and BtnMultiBegincode share a position. Every handler that shows one
        ' of them hides the other, so they never overlap.
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 74)
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Date range plus a user code range. The two search buttons test this radio button to open the
    ''' user code lookup instead of the AP code lookup.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = True
        LbUsercodeBegin.Location = New Point(590, 79)
        LbUsercodeEnd.Visible = True
        LbUsercodeEnd.Location = New Point(590, 105)

        LbTaxtype.Visible = False
        LbBuytype.Visible = False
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)

        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)

        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Same layout as RadioButton7: date range, location combo and refresh button.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)

        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False
        LbBuytype.Visible = False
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 76)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 74)
        ProgressBar.Value = 0

    End Sub

    ''' <summary>
    ''' Fills the begin code from a modal lookup. The user code form opens when RadioButton8 is
    ''' checked, and the AP code form opens in every other mode.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiBegincode.Click

        If RadioButton8.Checked = True Then
            Dim MyFrm As New Frm_seekusercode
            ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it on
            ' screen. Any other value leaves the form's default start position.
            If myModule.myFormSize = "ORG" Then
                MyFrm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            End If
            If myModule.myFormSize = "FHD" Then
                MyFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            ' ShowDialog blocks until the lookup closes. A form shown modally is not disposed on
            ' close, so it is disposed here explicitly.
            MyFrm.ShowDialog(Me)
            MyFrm.Dispose()
        Else
            Dim MyFrm As New Frm_seekapcode
            If myModule.myFormSize = "ORG" Then
                MyFrm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            End If
            If myModule.myFormSize = "FHD" Then
                MyFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            MyFrm.ShowDialog(Me)
            MyFrm.Dispose()
        End If

        ' The selection comes back through shared module state, so the lookup form has to set
        ' myFormParameterStrA before it closes. A blank or whitespace-only value leaves the box
        ' unchanged, and any other value is copied untrimmed.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myModule.myFormParameterStrA
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the begin-code handler that writes the lookup result into TxtMultiend instead.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiEndcode.Click

        If RadioButton8.Checked = True Then
            Dim MyFrm As New Frm_seekusercode
            If myModule.myFormSize = "ORG" Then
                MyFrm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            End If
            If myModule.myFormSize = "FHD" Then
                MyFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            MyFrm.ShowDialog(Me)
            MyFrm.Dispose()
        Else
            Dim MyFrm As New Frm_seekapcode
            If myModule.myFormSize = "ORG" Then
                MyFrm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            End If
            If myModule.myFormSize = "FHD" Then
                MyFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            MyFrm.ShowDialog(Me)
            MyFrm.Dispose()
        End If
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myModule.myFormParameterStrA
        End If

    End Sub
    ''' <summary>
    ''' Reloads the location combo from the Locationcode table using the shared connection, command
    ''' and reader in myModule. It is called by the refresh button.
    ''' </summary>
    Private Sub SetLocationcode()
        Dim myStrSql As String = ""

        ' myDatabasetype selects the provider: 0 for OleDb, 1 for SQL Server, 2 for MySQL. Any
        ' other value keeps whatever connection and command objects myModule already holds.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select

        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
            Case 2
                myModule.myConn = New MySqlConnection
        End Select
        Try
            Cursor.Current = Cursors.WaitCursor
            With myModule.myConn
                ' ADO.NET does not allow the connection string to change while a connection is
                ' open, so the connection is closed before myStrConn is assigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            ' Rows come back sorted by code, so the combo lists locations in code order.
            myStrSql = "Select * From Locationcode Order by Locationcode "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myModule.myConn
                myModule.mySqldr = .ExecuteReader
            End With

            ' "ALL" is added first so it is always index 0. Each row then becomes "code =
            ' description": for example, code 01 with description Main gives "01 = Main", which
            ' GetLocationcode cuts back to "01".
            ComboLocationmain.Items.Clear()
            ComboLocationmain.Items.Add("ALL")
            Do While myModule.mySqldr.Read
                ComboLocationmain.Items.Add(myModule.mySqldr.Item("Locationcode") & " = " & myModule.mySqldr.Item("Locationdes"))
            Loop
            ' The reader is closed before its connection, while the connection is still usable.
            myModule.mySqldr.Close()
            myModule.myConn.Close()

            ' The count is at least 1 here, because "ALL" was added. In branch mode ("Y"), the
            ' list is replaced by a single entry for the user's own location and branch name.
            If ComboLocationmain.Items.Count > 0 Then
                If myModule.myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myModule.myLocationcode & " = " & myModule.myBranchName)
                End If
                ' Index 0 is "ALL" in normal mode, or the only branch entry in branch mode.
                ComboLocationmain.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' On any failure the error text is shown after the mErrorMsg prefix and the shared
            ' connection is closed. The combo keeps whatever items were added before the error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myModule.myConn.Close()
        Finally
            ' Runs on success and on failure, so the wait cursor never stays set.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code part of a "code = description" entry. The loop walks from the
    ''' second-to-last character down to the first and overwrites the result at every "=", so the
    ''' leftmost "=" wins. For "01 = Main" (length 9), "=" is at position 4 and Mid(text, 1, 2)
    ''' gives "01". The i - 2 drops the space before "=". Text with no "=", such as "ALL", returns
    ''' "".
    ''' </summary>
    Function GetLocationcode() As String
        Dim i As Integer = 0

        GetLocationcode = ""
        For i = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, i, 1) = "=" Then GetLocationcode = Mid(ComboLocationmain.Text, 1, i - 2)
        Next
    End Function

    ''' <summary>
    ''' Same parsing as GetLocationcode, applied to the buy-type combo. It assumes the same "code =
    ''' description" entry format with one space before "=".
    ''' </summary>
    Function GetBuytype() As String
        Dim i As Integer = 0

        GetBuytype = ""
        For i = ComboBuytype.Text.Length - 1 To 1 Step -1
            If Mid(ComboBuytype.Text, i, 1) = "=" Then GetBuytype = Mid(ComboBuytype.Text, 1, i - 2)
        Next
    End Function

    ''' <summary>
    ''' Same parsing as GetLocationcode, applied to the tax-type combo. Text without "=" gives "".
    ''' </summary>
    Function GetTaxtype() As String
        Dim i As Integer = 0

        GetTaxtype = ""
        For i = ComboTaxtype.Text.Length - 1 To 1 Step -1
            If Mid(ComboTaxtype.Text, i, 1) = "=" Then GetTaxtype = Mid(ComboTaxtype.Text, 1, i - 2)
        Next
    End Function

    ''' <summary>
    ''' Rebuilds the location list from the database and reselects index 0, discarding the current
    ''' selection.
    ''' </summary>
    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub

    ''' <summary>
    ''' Runs StatisticalData first, then builds the monthly count chart, then the monthly amount
    ''' chart, all in sequence on the UI thread.
    ''' </summary>
    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        StatisticalData()
        GenChartMonthlycount()
        GenChartMonthlyamount()
    End Sub


End Class
