' Swaps the filter inputs shown on the report form according to which radio button is chosen, and
' fills and reads those inputs. The date range is always shown, and each mode adds at most one
' more filter row set. The two code-picker buttons open a modal lookup form and copy the shared
' string myFormParameterStrA into the begin or end code box. SetLocationcode loads the location
' combo from the Locationcode table as "code = description" items. GetLocationcode, GetSaletype
' and GetTaxtype cut the code back out of that text, and BtnGen calls StatisticalData,
' GenChartMonthlycount and GenChartMonthlyamount in that order.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Date range only. The handler does not test RadioButton1.Checked, so it also runs when the
    ''' button is unchecked. Every radio handler assigns the visibility of every filter control, so
    ''' whichever handler runs last decides the final layout.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        LbBeginday.Visible = True
        ' Layout grid shared by all handlers: labels sit at x=590, inputs at x=697 and picker
        ' buttons at x=857. Rows are 26 px apart (27, 53, 79, 105 for labels), and inputs sit 3 px
        ' higher (24, 50, 76, 102).
        LbBeginday.Location = New Point(590, 27)
        LbEndday.Visible = True
        LbEndday.Location = New Point(590, 53)

        LbApcodeBegin.Visible = False
        LbApcodeEnd.Visible = False
        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbTaxtype.Visible = False
        LbSaletype.Visible = False
        LbLocationmain.Visible = False

        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)

        ' The code boxes are cleared on every mode switch. Otherwise a range picked under one
        ' mode, such as Apcode under RadioButton2, would still be there after switching to
        ' Usercode under RadioButton8.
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

    End Sub

    ''' <summary>
    ''' Date range plus an Apcode begin/end range in rows three and four, each row with its picker
    ''' button.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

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
        LbSaletype.Visible = False
        LbLocationmain.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New Point(697, 24)
        TxtEndday.Visible = True
        TxtEndday.Location = New Point(697, 50)


        ' The Apcode and Usercode modes share TxtMultibegin and TxtMultiend; only the labels
        ' beside them differ.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 76)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 102)

        ComboTaxtype.Visible = False
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        ' The buttons sit 2 px above their text boxes (74 vs 76, 100 vs 102), in the x=857 column.
        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Date range plus a single combo in row three. The LbSaletype label is paired with
    ''' ComboBuytype, which GetSaletype reads.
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
        ' ComboBuytype is only moved and shown here; its items are filled elsewhere.
        ComboBuytype.Visible = True
        ComboBuytype.Location = New Point(697, 76)
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Date range plus the tax-type combo in row three, read back through GetTaxtype.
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub
    ''' <summary>
    ''' Same layout as RadioButton1: the date range only, with every other filter hidden and the
    ''' code boxes cleared.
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = False

    End Sub

    ''' <summary>
    ''' Same layout as RadioButton2. The picker buttons open Frm_seekapcode for this mode too,
    ''' because they only test RadioButton8.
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)
        BtnRefreshLocation.Visible = False

    End Sub

    ''' <summary>
    ''' Date range plus the location combo in row three. BtnRefreshLocation takes the x=857 slot
    ''' that the code-picker buttons use in other modes.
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 76)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        ' The refresh button sits at the same point as BtnMultiBegincode (857, 74). This works
        ' only because the two are never visible together in any mode.
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 74)
    End Sub

    ''' <summary>
    ''' Date range plus a Usercode begin/end range in the shared code boxes. RadioButton8 is the
    ''' only mode that makes the picker buttons open Frm_seekusercode.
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = False


        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 74)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 100)
        BtnRefreshLocation.Visible = False

    End Sub

    ''' <summary>
    ''' Same layout as RadioButton7: the location combo with its refresh button.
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
        ComboBuytype.Visible = False
        ComboLocationmain.Visible = True
        ComboLocationmain.Location = New Point(697, 76)
        BtnMultiBegincode.Visible = False
        BtnMultiEndcode.Visible = False
        BtnRefreshLocation.Visible = True
        BtnRefreshLocation.Location = New Point(857, 74)

    End Sub
    ''' <summary>
    ''' Opens the user-code lookup when RadioButton8 is checked and the Apcode lookup otherwise. The
    ''' result comes back through the shared myFormParameterStrA, not through a return value.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiBegincode.Click

        Dim p1 As Frm_seekusercode
        Dim p2 As Frm_seekapcode

        If RadioButton8.Checked = True Then
            p1 = New Frm_seekusercode
            ' "ORG" puts the dialog at the stored screen point and "FHD" centres it. Any other
            ' myFormSize value leaves the form's own start position.
            If myModule.myFormSize = "ORG" Then p1.Location = New Point(myScreenX, myScreenY)
            If myModule.myFormSize = "FHD" Then p1.StartPosition = FormStartPosition.CenterScreen
            ' ShowDialog blocks until the lookup closes, so myFormParameterStrA is read only after
            ' the user has chosen. A modal form is not disposed when it closes, hence the explicit
            ' Dispose.
            p1.ShowDialog(Me)
            p1.Dispose()
        Else
            p2 = New Frm_seekapcode
            If myModule.myFormSize = "ORG" Then p2.Location = New Point(myScreenX, myScreenY)
            If myModule.myFormSize = "FHD" Then p2.StartPosition = FormStartPosition.CenterScreen
            p2.ShowDialog(Me)
            p2.Dispose()
        End If

        ' A blank or all-space result leaves the current box text unchanged, so cancelling the
        ' lookup keeps the earlier code.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If

    End Sub
    ''' <summary>
    ''' Mirror of the begin-code picker. It uses the same choice between the two lookup forms but
    ''' writes the result into TxtMultiend.
    ''' </summary>
    Private Sub BtnMultiEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMultiEndcode.Click

        Dim p1 As Frm_seekusercode
        Dim p2 As Frm_seekapcode

        If RadioButton8.Checked = True Then
            p1 = New Frm_seekusercode
            If myModule.myFormSize = "ORG" Then p1.Location = New Point(myScreenX, myScreenY)
            If myModule.myFormSize = "FHD" Then p1.StartPosition = FormStartPosition.CenterScreen
            p1.ShowDialog(Me)
            p1.Dispose()
        Else
            p2 = New Frm_seekapcode
            If myModule.myFormSize = "ORG" Then p2.Location = New Point(myScreenX, myScreenY)
            If myModule.myFormSize = "FHD" Then p2.StartPosition = FormStartPosition.CenterScreen
            p2.ShowDialog(Me)
            p2.Dispose()
        End If

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds ComboLocationmain from the Locationcode table, with a leading "ALL" item. It uses
    ''' the shared myConn, myCmd and mySqldr fields chosen by myDatabasetype: 0 for OleDb, 1 for
    ''' SqlClient, 2 for MySQL.
    ''' </summary>
    Private Sub SetLocationcode()

        Dim mySqlA As String = ""

        ' Creates the provider-specific connection and command. If myDatabasetype is anything
        ' other than 0–2, myConn and myCmd keep whatever objects they held before.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select


        ' Replaces myConn with a new connection of the same provider. The command built above must
        ' match it, because it is bound to this connection below.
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
                ' ADO.NET does not allow ConnectionString to be changed on an open connection, so
                ' the connection is closed first if it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '*** 讀取資料
            mySqlA = "Select * From Locationcode Order by Locationcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlA
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ComboLocationmain.Items.Clear()

            ' "ALL" always comes first. GetLocationcode finds no "=" in it and returns "", so
            ' picking ALL yields an empty location code.
            ComboLocationmain.Items.Add("ALL")

            While mySqldr.Read
                ' Each item is built as "code = description". The Get functions depend on this " =
                ' " separator, with a space before the "=".
                ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            End While

            mySqldr.Close()
            myConn.Close()

            ' This check always passes when the query succeeds, because "ALL" has already been
            ' added.
            If ComboLocationmain.Items.Count > 0 Then
                ' When myWorkBranch is "Y", the whole list, including ALL, is replaced by the
                ' single entry for myLocationcode, which limits the choice to that branch.
                If myWorkBranch = "Y" Then
                    ComboLocationmain.Items.Clear()
                    ComboLocationmain.Items.Add(myLocationcode & " = " & myBranchName)
                End If
                ' Selects index 0, which is either ALL or the lone branch entry.
                ComboLocationmain.SelectedIndex = 0
            End If

        Catch Err As Exception
            ' On any failure the error is shown and the connection closed. The combo keeps
            ' whatever items were added before the failure.
            MessageBox.Show(mErrorMsg & Err.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' The wait cursor is reset in Finally so it returns to normal on success and on error
            ' alike.
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Returns the code part of the selected "code = description" text. Mid is 1-based, and the
    ''' loop walks from Length-1 down to 1, so the final character is never tested.
    ''' </summary>
    Public Function GetLocationcode() As String

        Dim I As Integer = 0
        GetLocationcode = ""

        ' Each "=" found overwrites the result, and the scan runs right to left, so the leftmost
        ' "=" wins. Taking I-2 characters also drops the space before it. For example, "A01 =
        ' Main" has "=" at position 5 and gives Mid(text,1,3) = "A01". Text with no "=" returns
        ' "". An "=" at position 2 gives "", and one at position 1 would pass a length of -1 to
        ' Mid, which throws.
        For I = ComboLocationmain.Text.Length - 1 To 1 Step -1
            If Mid(ComboLocationmain.Text, I, 1) = "=" Then GetLocationcode = Mid(ComboLocationmain.Text, 1, I - 2)
        Next

    End Function

    ''' <summary>
    ''' Applies the same leftmost-"=" parsing to ComboBuytype, the combo labelled LbSaletype. For
    ''' example, "S1 = Retail" gives "S1".
    ''' </summary>
    Public Function GetSaletype() As String

        Dim I As Integer = 0
        GetSaletype = ""

        For I = ComboBuytype.Text.Length - 1 To 1 Step -1
            If Mid(ComboBuytype.Text, I, 1) = "=" Then GetSaletype = Mid(ComboBuytype.Text, 1, I - 2)
        Next

    End Function
    ''' <summary>
    ''' Applies the same leftmost-"=" parsing to ComboTaxtype, returning "" when the text holds no
    ''' "=".
    ''' </summary>
    Public Function GetTaxtype() As String

        Dim I As Integer = 0
        GetTaxtype = ""

        For I = ComboTaxtype.Text.Length - 1 To 1 Step -1
            If Mid(ComboTaxtype.Text, I, 1) = "=" Then GetTaxtype = Mid(ComboTaxtype.Text, 1, I - 2)
        Next

    End Function

    ''' <summary>
    ''' Reloading the list also resets the selection to index 0, so any earlier location choice is
    ''' lost.
    ''' </summary>
    Private Sub BtnRefreshLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub

    ''' <summary>
    ''' Calls StatisticalData first, then the monthly count chart, then the monthly amount chart, in
    ''' that order.
    ''' </summary>
    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        StatisticalData()
        GenChartMonthlycount()
        GenChartMonthlyamount()
    End Sub
End Class
