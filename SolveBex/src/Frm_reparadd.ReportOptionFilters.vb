' Rearranges a report form's filter panel for nine report options and turns the chosen filters
' back into codes. Each radio button's handler shows the date-range inputs plus whatever extra
' inputs its option needs, places them in fixed rows, clears the code boxes and resets the
' progress bar. Two lookup buttons open a modal search dialog and copy the shared
' myFormParameterStrA result into the begin or end code box. SetLocationcode fills the location
' combo with "code = description" entries through the provider chosen by myDatabasetype, using the
' shared myConn, myCmd and mySqldr fields, and the Get functions parse the code back out of that
' text. BtnGen runs StatisticalData before the two chart builders.
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Controls
Imports Microsoft.Office.Interop
Imports System.Management
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts.Native
Imports System.Drawing.Drawing2D
Imports DevExpress.Utils
Imports Infragistics.Win.UltraWinEditors
Imports DevExpress.XtraEditors


Partial Public Class Frm_reparadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date-range-only layout: every optional label, box, combo and button is hidden. Labels sit at
    ''' x 590 and inputs at x 697, in rows 26 px apart, with each label 3 px lower than its input so
    ''' the text lines up. The handler does not read RadioButton1.Checked, so the same layout runs
    ''' whether the button is being checked or unchecked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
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

        ' Emptied on every option change, so a code picked under one report option is not carried
        ' into another.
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

        ' Progress from a previous generation is cleared, so the bar only reflects a run made with
        ' the current option.
        ProgressBar.Value = 0
    End Sub


    ''' <summary>
    ''' Date range plus a begin/end code row pair, each with a lookup button. RadioButton6 applies
    ''' exactly the same layout.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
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
        ' The lookup buttons sit at x 857, just right of the code boxes, and 2 px above them (74
        ' vs 76, 100 vs 102).
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)

        BtnRefreshLocation.Visible = False

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the sale type combo in the third row (label y 79, combo y 76); every other
    ''' optional control is hidden.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbArcodeBegin.Visible = False
        LbArcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False

        LbTaxtype.Visible = False
        LbSaletype.Visible = True
        LbSaletype.Location = New Point(590, 79)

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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the tax type combo, placed in the same third-row slot that RadioButton3 uses
    ''' for sale type.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Identical to RadioButton1: only the date range stays visible.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton2: date range plus begin/end code boxes and their lookup buttons.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Date range plus the location combo, with the refresh button beside it at x 857. The combo is
    ''' not filled here; its entries come from SetLocationcode through BtnRefreshLocation.
    ''' RadioButton9 applies the same layout.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Uses the same code boxes and lookup buttons as RadioButton2, but with the user-code labels.
    ''' While this button is checked, the lookup buttons open the user-code search instead of the
    ''' other one.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Same layout as RadioButton7: date range plus location combo and refresh button.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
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

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Chooses the search dialog from the current option: RadioButton8 gives the user-code search,
    ''' and every other option gives the other search. The result is read from the shared
    ''' myFormParameterStrA once the dialog closes.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiBegincode.Click
        If RadioButton8.Checked = True Then
            Dim f2 As New Frm_seekusercode
            ' "ORG" pins the dialog to the stored screen position, and "FHD" centres it. Any other
            ' myFormSize value leaves the form's default placement.
            If myFormSize = "ORG" Then f2.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then f2.StartPosition = FormStartPosition.CenterScreen
            f2.ShowDialog(Me)
            ' ShowDialog blocks until the dialog closes, and a form shown modally is not disposed
            ' on close, so it is released here.
            f2.Dispose()
        Else
            Dim f2 As New Frm_seekarcode
            If myFormSize = "ORG" Then f2.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then f2.StartPosition = FormStartPosition.CenterScreen
            f2.ShowDialog(Me)
            f2.Dispose()
        End If
        ' Only a non-blank result replaces the box text; a blank or whitespace-only value leaves
        ' the current code in place.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultibegin.Text = myFormParameterStrA
    End Sub

    ''' <summary>
    ''' Mirror of the begin-code lookup: same dialog choice and placement, but the result goes into
    ''' TxtMultiend.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiEndcode.Click
        If RadioButton8.Checked = True Then
            Dim f2 As New Frm_seekusercode
            If myFormSize = "ORG" Then f2.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then f2.StartPosition = FormStartPosition.CenterScreen
            f2.ShowDialog(Me)
            f2.Dispose()
        Else
            Dim f2 As New Frm_seekarcode
            If myFormSize = "ORG" Then f2.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then f2.StartPosition = FormStartPosition.CenterScreen
            f2.ShowDialog(Me)
            f2.Dispose()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then TxtMultiend.Text = myFormParameterStrA
    End Sub

    'SetLocationcode
    Private Sub SetLocationcode()
        'Declare variable
        Dim mysql As String = ""

        'Initial connection
        Select Case myDatabasetype
            ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server client, 2 MySQL. Any other
            ' value leaves myConn and myCmd as they were.
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        'Open connection
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' Closing first lets an already-open connection object take the new connection
                ' string.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Get Location Data 
            mysql = "Select * From Locationcode Order by Locationcode "

            'Set command
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn

                ' The reader lives in the shared mySqldr field and keeps the connection busy, so
                ' it is closed before the connection.
                mySqldr = .ExecuteReader

            End With

            ComboLocationmain.Items.Clear()
            ' "ALL" is always the first entry, so after a successful query the list holds at least
            ' one item.
            ComboLocationmain.Items.Add("ALL")
            While mySqldr.Read
                ' The "code = description" format is what GetLocationcode relies on to cut the
                ' code back out.
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            End While

            mySqldr.Close()
            myConn.Close()

            If ComboLocationmain.Items.Count > 0 Then
                ' A branch workstation replaces the whole list with its own single location,
                ' removing "ALL" and every other location.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ' Selects "ALL", or the branch's own entry when myWorkBranch is "Y".
                ComboLocationmain.SelectedIndex = 0
            End If

        Catch ex As Exception
            ' Any failure while connecting, querying or filling is reported with the mErrorMsg
            ' prefix, and the combo keeps whatever items were added before the error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        Finally
            ' Runs even after Exit Sub in the Catch, so the wait cursor is always restored.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    'Get Location code
    Public Function GetLocationcode() As String
        ' Returns the code part of the location combo text. Example: "A01 = Main store" has "=" at
        ' position 5, so Mid takes 5 - 2 = 3 characters and returns "A01". "ALL" and empty text
        ' contain no "=" and return "".
        Dim karektor As Integer = 0
        Dim myArr As String = ""
        ' The loop walks down from the second-to-last character and overwrites myArr on each
        ' match, so the final value comes from the first "=" in the text. The last character is
        ' never examined, and empty or one-character text skips the loop.
        For karektor = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, karektor, 1) = "=" Then
                ' Subtracting 2 drops both the "=" and the space before it that SetLocationcode
                ' inserts.
                myArr = Mid(ComboLocationmain.Text, 1, karektor - 2)
            End If
        Next

        ' An empty string means no "=" was found, which is how the "ALL" choice comes back.
        Return myArr
    End Function

    'Get Sale type
    Public Function GetSaletype() As String
        ' Same parsing as GetLocationcode, applied to the sale type combo, so its items must use
        ' the same "code = description" text. Example: "01 = Cash" returns "01".
        Dim karektor As Integer = 0
        Dim myArr As String = ""
        For karektor = ComboSaletype.Text.Length - 1 To 1 Step -1
            If Mid(ComboSaletype.Text, karektor, 1) = "=" Then
                myArr = Mid(ComboSaletype.Text, 1, karektor - 2)
            End If
        Next

        Return myArr
    End Function

    'Get Tax type
    Public Function GetTaxtype() As String
        ' Same parsing for the tax type combo; text without "=" returns "".
        Dim karektor As Integer = 0
        Dim myArr As String = ""
        For karektor = ComboTaxtype.Text.Length - 1 To 1 Step -1
            If Mid(ComboTaxtype.Text, karektor, 1) = "=" Then
                myArr = Mid(ComboTaxtype.Text, 1, karektor - 2)
            End If
        Next

        Return myArr
    End Function

    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        ' Re-queries the Locationcode table and rebuilds the combo, which resets the selection to
        ' the first entry.
        SetLocationcode()
    End Sub

    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        ' StatisticalData runs first, then the monthly count chart, then the monthly amount chart.
        StatisticalData()
        GenChartMonthlycount()
        GenChartMonthlyamount()
    End Sub

End Class
