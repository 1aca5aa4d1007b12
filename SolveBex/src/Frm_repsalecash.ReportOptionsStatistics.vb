' Builds a yearly cash-sales summary screen. Each report-option radio button shows, hides and
' repositions the filter controls for that option. A person-code picker can fill the multi-select
' box, and the generate button runs the statistics query and then two chart routines.
' StatisticalData counts and sums Cashhead rows for one calendar year, split between sources whose
' Srcdes starts with "POS" and all other sources. The four queries share one connection, one
' command and one reader held in myConn, myCmd and mySqldr. SetBranchNoParam must run after each
' CommandText is set, because it rebuilds the command's only parameter.
Imports System.Globalization.DateTimeFormatInfo
Imports System
Imports System.Data.DataSet
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic
Imports Stimulsoft.Report
Imports Microsoft.Office.Interop

Partial Public Class Frm_repsalecash
    Inherits System.Windows.Forms.Form

#Region "MainActivity"

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Option 1 shows only the start-day and document-type filters. TxtMultibegin is cleared as
    ''' well as hidden, so a selection made under option 3 or 7 does not carry into a report that
    ''' cannot show it.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = False
        Me.LbDoctype.Visible = True

        Me.LbPaytype.Visible = False

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = False
        Me.ComboPaytype.Visible = False

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = False
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 2 adds the round-code combo and its refresh button to option 1's layout. SetRoundcode
    ''' runs before any visibility change.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged

        Call Me.SetRoundcode()

        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = True
        Me.LbDoctype.Visible = True

        Me.LbPaytype.Visible = False

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = True
        Me.ComboPaytype.Visible = False

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = True
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 3 is the only non-pay-type option that shows the multi-begin box and BtnSeekBegin.
    ''' BtnSeekBegin_Click opens its picker only while option 3 or 7 is checked.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged

        Call Me.SetRoundcode()

        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = True

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = True
        Me.LbDoctype.Visible = True

        Me.LbPaytype.Visible = False

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = True

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = True
        Me.ComboPaytype.Visible = False

        Me.BtnSeekBegin.Visible = True

        Me.BtnRoundcoderefresh.Visible = True
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 4 adds the machine-number filter and moves its label, combo and refresh button into
    ''' the row at y 102–107. Options 6 and 8 also place controls in that row, so each handler sets
    ''' locations explicitly instead of relying on designer positions.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged

        Call Me.SetRoundcode()

        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = True
        Me.LbRoundcode.Visible = True
        Me.LbDoctype.Visible = True

        Me.LbMachineno.Location = New Point(590, 107)

        Me.LbPaytype.Visible = False

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = True
        Me.ComboRoundcode.Visible = True
        Me.ComboMachineno.Location = New Point(697, 104)
        Me.ComboPaytype.Visible = False

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = True
        Me.BtnMachinenorefresh.Visible = True
        Me.BtnMachinenorefresh.Location = New Point(857, 102)
        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 5 puts pay type in the top filter row (y 77–80) because no round-code filter is
    ''' shown. Setting SelectedIndex to 0 needs ComboPaytype to hold at least one item, or the
    ''' assignment throws.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = False
        Me.LbDoctype.Visible = True

        Me.LbPaytype.Visible = True
        Me.LbPaytype.Location = New Point(590, 80)

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = False
        Me.ComboPaytype.Location = New Point(697, 77)
        Me.ComboPaytype.Visible = True
        Me.ComboPaytype.SelectedIndex = 0

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = False
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 6 shows round code with pay type in the row at y 104–107, the slot option 4 gives to
    ''' machine number.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Call Me.SetRoundcode()
        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = True
        Me.LbDoctype.Visible = True

        Me.LbPaytype.Visible = True
        Me.LbPaytype.Location = New Point(590, 107)

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = True
        Me.ComboPaytype.Location = New Point(697, 104)
        Me.ComboPaytype.Visible = True
        Me.ComboPaytype.SelectedIndex = 0

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = True
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 7 combines the multi-begin picker with pay type. Pay type drops to the third row (y
    ''' 130–133), below the row options 4 and 8 give to machine number.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged

        Call Me.SetRoundcode()

        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = True

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = True
        Me.LbDoctype.Visible = True

        Me.LbPaytype.Visible = True
        Me.LbPaytype.Location = New Point(590, 133)

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = True

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = True
        Me.ComboPaytype.Location = New Point(697, 130)
        Me.ComboPaytype.Visible = True
        Me.ComboPaytype.SelectedIndex = 0

        Me.BtnSeekBegin.Visible = True

        Me.BtnRoundcoderefresh.Visible = True
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' Option 8 shows every filter except multi-begin. Machine number takes the second row and pay
    ''' type the third, matching the positions used by options 4 and 7.
    ''' </summary>
    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged

        Call Me.SetRoundcode()

        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = True
        Me.LbRoundcode.Visible = True
        Me.LbDoctype.Visible = True

        Me.LbMachineno.Location = New Point(590, 107)

        Me.LbPaytype.Visible = True
        Me.LbPaytype.Location = New Point(590, 133)

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = True
        Me.ComboMachineno.Visible = True
        Me.ComboRoundcode.Visible = True
        Me.ComboMachineno.Location = New Point(697, 104)
        Me.ComboPaytype.Location = New Point(697, 130)
        Me.ComboPaytype.Visible = True
        Me.ComboPaytype.SelectedIndex = 0

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = True
        Me.BtnMachinenorefresh.Visible = True
        Me.BtnMachinenorefresh.Location = New Point(857, 102)
        Me.ProgressBar.Value = 0
    End Sub

#End Region

#Region "BtnSeekBegin"

    ''' <summary>
    ''' The picker form is placed according to myFormSize. "ORG" uses the stored screen coordinates,
    ''' "FHD" centres it, and any other value keeps the designer's start position. Dispose follows
    ''' ShowDialog because a form shown modally is hidden, not disposed, when it closes.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If Me.RadioButton3.Checked = True Or Me.RadioButton7.Checked = True Then
            Dim frm As New Frm_seekpersoncode
            If myModule.myFormSize = "ORG" Then
                frm.Location = New Point(myModule.myScreenX, myModule.myScreenY)
            End If
            If myModule.myFormSize = "FHD" Then
                frm.StartPosition = FormStartPosition.CenterScreen
            End If
            frm.ShowDialog(Me)
            frm.Dispose()
        End If
        ' This check sits outside the If, so the shared result string is read on every click. Any
        ' non-blank value it holds is copied in; a blank or whitespace-only value leaves
        ' TxtMultibegin unchanged.
        If Trim(myModule.myFormParameterStrA).Length > 0 Then
            Me.TxtMultibegin.Text = myModule.myFormParameterStrA
        End If
    End Sub

#End Region

#Region "RadioButton9"

    ''' <summary>
    ''' Option 9 hides every filter except the start day, including document type, which all other
    ''' options show.
    ''' </summary>
    Private Sub RadioButton9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged

        Me.LbBeginday.Visible = True
        Me.LbMultibegin.Visible = False

        Me.LbMachineno.Visible = False
        Me.LbRoundcode.Visible = False
        Me.LbDoctype.Visible = False

        Me.LbPaytype.Visible = False

        Me.TxtBeginday.Visible = True

        Me.TxtMultibegin.Text = ""
        Me.TxtMultibegin.Visible = False

        Me.ComboDoctype.Visible = False
        Me.ComboMachineno.Visible = False
        Me.ComboRoundcode.Visible = False
        Me.ComboPaytype.Visible = False

        Me.BtnSeekBegin.Visible = False

        Me.BtnRoundcoderefresh.Visible = False
        Me.BtnMachinenorefresh.Visible = False

        Me.ProgressBar.Value = 0
    End Sub

#End Region

#Region "SearchData andGen Chart"

    ''' <summary>
    ''' StatisticalData returns no status. The two chart routines are called even after it exits
    ''' early on an empty year or reports an error.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click

        Call Me.StatisticalData()

        Call Me.GenChartQuanpayment()

        Call Me.GenChartTotalpayment()

    End Sub

#End Region

#Region "StatisticalData"

    ''' <summary>
    ''' Rejects a blank year before opening any connection. It then runs four aggregate queries over
    ''' 1 January to 31 December of that year and writes the results into four text boxes.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(Me.TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SqlClient and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they were.
        Select Case myModule.myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection : myCmd = New System.Data.OleDb.OleDbCommand
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection : myCmd = New System.Data.SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySQL As String = ""
        Dim myNo As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' An open connection is closed first because ConnectionString cannot be changed
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            Dim dbBegin As DateTime
            Dim dbClose As DateTime
            Dim myBeginYear As Integer
            Dim myCloseYear As Integer
            Dim myDayofMonth As Integer
            Dim myQuanposReal As Decimal = 0
            Dim myQuanmainsaleReal As Decimal = 0
            Dim myTotalmainsaleReal As Decimal = 0
            Dim myTotalposReal As Decimal = 0

            ' CInt throws on non-numeric text such as "20x3", and the Catch below reports the
            ' error.
            myBeginYear = CInt(Me.TxtSaleyear.Text)
            myCloseYear = CInt(Me.TxtSaleyear.Text)

            ' Years above 2500 are shifted back by 543, so 2566 becomes 2023; 2023 itself is used
            ' unchanged.
            If myBeginYear > 2500 Then myBeginYear = myBeginYear - 543
            If myCloseYear > 2500 Then myCloseYear = myCloseYear - 543

            ' For 2023 this parses "01/01/2023" with a fixed format under the invariant culture,
            ' so the user's regional settings do not affect it.
            dbBegin = DateTime.ParseExact("01/" + 1.ToString("00") + "/" + myBeginYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' December always has 31 days, so for 2023 the end date becomes "31/12/2023".
            ' DaysInMonth throws for a year outside 1 to 9999.
            myDayofMonth = DateTime.DaysInMonth(myCloseYear, 12)

            dbClose = DateTime.ParseExact(myDayofMonth.ToString + "/" + 12.ToString("00") + "/" + myCloseYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' COUNT of a column counts only rows where Totalcashmoney is not NULL, not every
            ' matching row.
            mySQL = "Select Count(Totalcashmoney) As Quanmainsale From Cashhead "
            mySQL = mySQL & " Where Transday Between " & SeekDate(dbBegin.Date) & " And " & SeekDate(dbClose.Date) & " "
            ' The branch filter uses a parameter marker rather than a literal: "?" for OleDb and
            ' "@BranchNo" for the other providers, as BranchNoParamName returns.
            mySQL = mySQL & " And Srcdoc ='" & "Frm_sale" & "' And Srcdes Not Like 'POS" & "%' And BranchNo=" & Me.BranchNoParamName() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                ' The same command object is reused for all four queries. SetBranchNoParam clears
                ' the previous parameter before adding a fresh one, so each query binds exactly
                ' one value.
                Call Me.SetBranchNoParam()
                mySqldr = .ExecuteReader
            End With
            ' An aggregate without GROUP BY returns one row even when nothing matches. COUNT then
            ' gives 0 and SUM gives NULL, which the IsDBNull branch maps to 0.
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Quanmainsale")) Then
                    myQuanmainsaleReal = mySqldr.Item("Quanmainsale")
                Else
                    myQuanmainsaleReal = 0
                End If
            End If
            mySqldr.Close()

            ' This query counts the POS-prefixed rows, the complement of the first query within
            ' the same year and branch.
            mySQL = "Select Count(Totalcashmoney) As Quanpos From Cashhead "
            mySQL = mySQL & " Where Transday Between " & SeekDate(dbBegin.Date) & " And " & SeekDate(dbClose.Date) & " "
            mySQL = mySQL & " And Srcdoc ='" & "Frm_sale" & "' And Srcdes Like 'POS" & "%' And Srcdoc = '" & "Frm_sale" & "' And BranchNo=" & Me.BranchNoParamName() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                Call Me.SetBranchNoParam()
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Quanpos")) Then
                    myQuanposReal = mySqldr.Item("Quanpos")
                Else
                    myQuanposReal = 0
                End If
            End If
            mySqldr.Close()

            ' The total for non-POS sales is NULL when the year has no matching rows, and it is
            ' stored as 0.
            mySQL = "Select SUM(Totalcashmoney) As Totalmainsale From Cashhead "
            mySQL = mySQL & " Where Transday Between " & SeekDate(dbBegin.Date) & " And " & SeekDate(dbClose.Date) & " "
            mySQL = mySQL & " And Srcdoc ='" & "Frm_sale" & "' And Srcdes Not Like 'POS" & "%' And BranchNo=" & Me.BranchNoParamName() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                Call Me.SetBranchNoParam()
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalmainsale")) Then
                    myTotalmainsaleReal = mySqldr.Item("Totalmainsale")
                Else
                    myTotalmainsaleReal = 0
                End If
            End If
            mySqldr.Close()

            ' The total for POS sales uses the same Like 'POS%' split, so the two totals together
            ' cover every Frm_sale row for the branch.
            mySQL = "Select SUM(Totalcashmoney) As Totalpos From Cashhead "
            mySQL = mySQL & " Where Transday Between " & SeekDate(dbBegin.Date) & " And " & SeekDate(dbClose.Date) & " "
            mySQL = mySQL & " And Srcdoc ='" & "Frm_sale" & "' And Srcdes Like 'POS" & "%' And BranchNo=" & Me.BranchNoParamName() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                Call Me.SetBranchNoParam()
                mySqldr = .ExecuteReader
            End With
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalpos")) Then
                    myTotalposReal = mySqldr.Item("Totalpos")
                Else
                    myTotalposReal = 0
                End If
            End If
            mySqldr.Close()

            ' Counts are shown with no decimals and totals with two, using the current culture's
            ' grouping. Under en-US, 1234.5 appears as "1,234.50".
            Me.TxtQuanmainsale.Text = myQuanmainsaleReal.ToString("N0")
            Me.TxtQuanpos.Text = myQuanposReal.ToString("N0")

            Me.TxtTotalmainsale.Text = myTotalmainsaleReal.ToString("N2")
            Me.TxtTotalpos.Text = myTotalposReal.ToString("N2")

            ' The Finally block closes the connection again; calling Close on an already closed
            ' connection does not throw.
            myConn.Close()
        Catch ex As Exception
            ' The text boxes are written only after all four queries succeed, so on any error they
            ' keep their previous values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position with "?" markers, while SqlClient and MySQL bind by name.
    ''' The SQL text must therefore match the provider chosen in StatisticalData.
    ''' </summary>
    Private Function BranchNoParamName() As String
        If myModule.myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@BranchNo"
    End Function

    ''' <summary>
    ''' Declaring the parameter as Object lets one late-bound routine serve all three command types.
    ''' OleDb ignores the name and binds by position. Prefixing "" passes myBranchNo as a string,
    ''' and Nothing becomes an empty string.
    ''' </summary>
    Private Sub SetBranchNoParam()
        Dim myParam As Object
        Call myCmd.Parameters.Clear()
        myParam = myCmd.CreateParameter()
        myParam.ParameterName = "@BranchNo"
        myParam.Value = "" & myBranchNo
        Call myCmd.Parameters.Add(myParam)
    End Sub

#End Region

End Class
