' Drives the filter options of a report form. Five radio buttons each pick a filter mode and
' rearrange which labels, text boxes, combos and buttons are shown, with the date range visible in
' every mode. The seek buttons open a code lookup dialog chosen by the current mode, then copy
' back the value that dialog leaves in myFormParameterStrA. The stock group combo is filled from
' the Stgroupcode table through the provider that myDatabasetype selects, and GetStgroupcode
' parses the chosen entry back to its code. The generate button computes statistics and then
' builds two charts.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Management
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Power = Microsoft.Office.Interop.Excel
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports System.Data.SqlTypes

Partial Public Class Frm_reprecvdetail
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Date-range-only mode, so every other filter control is hidden. None of these handlers test
    ''' Checked, so each also runs when its button is being cleared. Each handler empties the two
    ''' multi text boxes, so switching mode drops any codes already picked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Labels sit at x 590 and inputs at x 697, on rows about 26 pixels apart (30, 56, 82, 108,
        ' 134), and each mode fills rows from the top.
        LbBeginday.Visible = True : LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True : LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False

        LbStbegin.Visible = False : LbStend.Visible = False
        LbLocationmain.Visible = False : LbStgroupcode.Visible = False

        TxtBeginday.Visible = True : TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True : TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False

        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False : BtnRefreshStgroup.Visible = False
    End Sub

    ''' <summary>
    ''' Date range plus a from/to code range. In this mode the seek buttons open the Frm_seekapcode
    ''' lookup.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True : LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True : LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = True : LbMultibegin.Location = New Point(590, 85)
        LbMultiend.Visible = True : LbMultiend.Location = New Point(590, 112)
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False : LbStgroupcode.Visible = False

        TxtBeginday.Visible = True : TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True : TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultibegin.Location = New Point(697, 82)
        TxtMultiend.Visible = True : TxtMultiend.Location = New Point(697, 108)

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True : BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshLocation.Visible = False : BtnRefreshStgroup.Visible = False
    End Sub

    ''' <summary>
    ''' Date range plus a single stock group choice. The combo takes the third row, with its refresh
    ''' button beside it at x 857.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True : LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True : LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = False
        LbStend.Visible = False
        LbLocationmain.Visible = False
        LbStgroupcode.Visible = True : LbStgroupcode.Location = New Point(590, 85)

        TxtBeginday.Visible = True : TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True : TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = False : TxtMultiend.Visible = False

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = True : ComboStgroupcode.Location = New Point(697, 82)

        BtnSeekBegin.Visible = False : BtnSeekEnd.Visible = False
        BtnRefreshLocation.Visible = False : BtnRefreshStgroup.Visible = True : BtnRefreshStgroup.Location = New Point(857, 80)
    End Sub

    ''' <summary>
    ''' Date range plus a from/to range shown with the Stbegin/Stend labels. In this mode the seek
    ''' buttons open Frm_seekstcode.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True : LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True : LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = True : LbStbegin.Location = New Point(590, 85)
        LbStend.Visible = True : LbStend.Location = New Point(590, 112)
        LbLocationmain.Visible = False : LbStgroupcode.Visible = False

        TxtBeginday.Visible = True : TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True : TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultibegin.Location = New Point(697, 82)
        TxtMultiend.Visible = True : TxtMultiend.Location = New Point(697, 108)

        ComboLocationmain.Visible = False
        ComboStgroupcode.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True : BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshLocation.Visible = False : BtnRefreshStgroup.Visible = False
    End Sub

    ''' <summary>
    ''' Same layout as mode four, plus a fifth row for the main location combo and its refresh
    ''' button.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True : LbBeginday.Location = New Point(590, 33)
        LbEndday.Visible = True : LbEndday.Location = New Point(590, 59)
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbStbegin.Visible = True : LbStbegin.Location = New Point(590, 85)
        LbStend.Visible = True : LbStend.Location = New Point(590, 112)
        LbLocationmain.Visible = True : LbLocationmain.Location = New Point(590, 137) : LbStgroupcode.Visible = False

        TxtBeginday.Visible = True : TxtBeginday.Location = New Point(697, 30)
        TxtEndday.Visible = True : TxtEndday.Location = New Point(697, 56)
        TxtMultibegin.Text = "" : TxtMultiend.Text = ""
        TxtMultibegin.Visible = True : TxtMultibegin.Location = New Point(697, 82)
        TxtMultiend.Visible = True : TxtMultiend.Location = New Point(697, 108)

        ComboLocationmain.Visible = True : ComboLocationmain.Location = New Point(697, 134)
        ComboStgroupcode.Visible = False

        BtnSeekBegin.Visible = True : BtnSeekBegin.Location = New Point(857, 80)
        BtnSeekEnd.Visible = True : BtnSeekEnd.Location = New Point(857, 107)
        BtnRefreshLocation.Visible = True : BtnRefreshLocation.Location = New Point(857, 133)
        BtnRefreshStgroup.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the lookup that matches the current mode and disposes it once the modal dialog closes.
    ''' In modes one and three no dialog opens, but the button is hidden in those modes.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Then
            Dim Frm As New Frm_seekapcode
            Frm.Location = New Point(myScreenX, myScreenY)
            Frm.ShowDialog(Me)
            Frm.Dispose()
        End If
        If RadioButton4.Checked = True Then
            Dim Frm As New Frm_seekstcode
            Frm.Location = New Point(myScreenX, myScreenY)
            Frm.ShowDialog(Me)
            Frm.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim Frm As New Frm_seekstcode
            Frm.Location = New Point(myScreenX, myScreenY)
            Frm.ShowDialog(Me)
            Frm.Dispose()
        End If
        ' The result is read from myFormParameterStrA after the dialog returns, so the lookup must
        ' set it before closing. A blank or whitespace-only value leaves the text box unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Works like BtnSeekBegin_Click but writes the picked code into the end-of-range box.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim Frm As New Frm_seekapcode
            Frm.Location = New Point(myScreenX, myScreenY)
            Frm.ShowDialog(Me)
            Frm.Dispose()
        End If
        If RadioButton4.Checked = True Then
            Dim Frm As New Frm_seekstcode
            Frm.Location = New Point(myScreenX, myScreenY)
            Frm.ShowDialog(Me)
            Frm.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim Frm As New Frm_seekstcode
            Frm.Location = New Point(myScreenX, myScreenY)
            Frm.ShowDialog(Me)
            Frm.Dispose()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    Private Sub BtnRefreshStgroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshStgroup.Click
        SetStgroupcode()
    End Sub

    ''' <summary>
    ''' Rebuilds the stock group list from the database on every call. The ADO.NET provider is
    ''' chosen by myDatabasetype: 0 is OleDb, 1 is the SQL Server client, 2 is MySQL.
    ''' </summary>
    Private Sub SetStgroupcode()
        Dim mSqlstr As String = ""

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

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            mSqlstr = "Select * From Stgroupcode Order by Stgroupcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            ComboStgroupcode.Items.Clear()
            ' ALL heads the list so the filter can be left unrestricted. Each table row follows as
            ' "code = description", which is the format GetStgroupcode parses.
            ComboStgroupcode.Items.Add("ALL")
            While mySqldr.Read()
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()

            ' The ALL entry makes the count at least one, so this always reselects ALL after a
            ' refresh.
            If ComboStgroupcode.Items.Count > 0 Then ComboStgroupcode.SelectedIndex = 0
        Catch ex As Exception
            ' The user sees mErrorMsg followed by the exception text. Depending on where the
            ' failure happened, the combo may keep its old list or hold a partial new one.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs on both success and failure, so the wait cursor is always reset.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns the code part of the selected "code = description" entry, or an empty string when
    ''' there is no such entry.
    ''' </summary>
    Public Function GetStgroupcode() As String
        Dim mChar As String
        Dim mxChar As Integer = 0

        GetStgroupcode = ""

        ' Scans right to left from the second-to-last character and overwrites the result at each
        ' "=", so the leftmost "=" wins. For "A01 = Raw", the "=" is at position 5 and Mid(text,
        ' 1, 3) gives "A01". The "ALL" entry has no "=" and yields an empty string.
        For mxChar = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            mChar = Mid(ComboStgroupcode.Text, mxChar, 1)
            If mChar = "=" Then
                ' Subtracting 2 drops both the "=" and the space before it.
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, mxChar - 2)
            End If
        Next mxChar
    End Function

    ''' <summary>
    ''' Each click recomputes the statistics before either chart is generated.
    ''' </summary>
    Private Sub BtnGenRecvyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenRecvyear.Click
        StatisticalData()
        ' Generate Chart result from Statistical Data
        GenChartSummaryofTopfiveSuppliers()
        GenChartQuanofTopfiveSuppliers()
    End Sub
End Class
