' Drives a yearly deposit statistics screen. Six radio buttons pick a report mode, and each mode
' shows or hides the day-range boxes, a second pair of range boxes and their lookup buttons. The
' lookup buttons open a modal search dialog and copy the code it leaves in the shared
' myFormParameterStrA into the begin or end box. The generate button runs StatisticalData first,
' then the two chart builders. StatisticalData uses the shared myConn, myCmd and mySqldr, opening
' them on the provider chosen by myDatabasetype, and fills the grand total and document count for
' the year in TxtSaleyear.
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Partial Public Class Frm_repardeposit
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Shows only the day-range boxes and clears both second-range boxes, so a code picked in
    ''' another mode is not carried over. RadioButton4 produces exactly the same layout.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
    End Sub


    ''' <summary>
    ''' Shows the second range with its Multi labels and enables both lookup buttons, which then
    ''' open Frm_seekarcode. RadioButton5 produces the identical layout.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
    End Sub

    ''' <summary>
    ''' Reuses TxtMultibegin and TxtMultiend but shows the User labels instead, moved to fixed
    ''' points (590,79) and (590,106). The lookup buttons then open Frm_seekusercode. The handler
    ''' does not test Checked, so it also runs when this button loses its check, and the final
    ''' layout comes from whichever handler runs last.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = True
        LbUserend.Visible = True
        ' RadioButton6 repeats these same coordinates, so both must change together if the layout
        ' moves.
        LbUserbegin.Location = New System.Drawing.Point(590, 79)
        LbUserend.Location = New System.Drawing.Point(590, 106)
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = False
        TxtMultiend.Visible = False
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = False
    End Sub


    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = True
        LbMultiend.Visible = True
        LbUserbegin.Visible = False
        LbUserend.Visible = False
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        LbBeginday.Visible = True
        LbEndday.Visible = True
        LbMultibegin.Visible = False
        LbMultiend.Visible = False
        LbUserbegin.Visible = True
        LbUserend.Visible = True
        LbUserbegin.Location = New System.Drawing.Point(590, 79)
        LbUserend.Location = New System.Drawing.Point(590, 106)
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultiend.Visible = True
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
    End Sub

    ''' <summary>
    ''' Picks the dialog from the checked mode: modes 2 and 5 use Frm_seekarcode, and modes 3 and 6
    ''' use Frm_seekusercode. Modes 1 and 4 open nothing, though their layout hides this button
    ''' anyway.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        If RadioButton2.Checked = True Then
            Dim frmSeekbegin As New Frm_seekarcode
            ' With "ORG" the dialog is placed at myScreenX, myScreenY, and with "FHD" it is
            ' centred on the screen. Any other value keeps the form's default start position.
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            frmSeekbegin.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim frmSeekbegin As New Frm_seekusercode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim frmSeekbegin As New Frm_seekarcode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        If RadioButton6.Checked = True Then
            Dim frmSeekbegin As New Frm_seekusercode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        ' The chosen code comes back only through myFormParameterStrA. A blank or all-space value
        ' leaves the box's current text untouched.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultibegin.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Mirrors BtnSeekBegin_Click exactly, including the mode-to-dialog mapping, but writes the
    ''' result into TxtMultiend.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        If RadioButton2.Checked = True Then
            Dim frmSeekbegin As New Frm_seekarcode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        If RadioButton3.Checked = True Then
            Dim frmSeekbegin As New Frm_seekusercode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        If RadioButton5.Checked = True Then
            Dim frmSeekbegin As New Frm_seekarcode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        If RadioButton6.Checked = True Then
            Dim frmSeekbegin As New Frm_seekusercode
            If myFormSize = "ORG" Then
                frmSeekbegin.Location = New System.Drawing.Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                frmSeekbegin.StartPosition = FormStartPosition.CenterScreen
            End If
            frmSeekbegin.ShowDialog(Me)
            frmSeekbegin.Dispose()
        End If
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMultiend.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' The statistics run first, then the profit chart, then the top-customer chart, each as a
    ''' separate call.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartSummaryofprofit()
        GenChartTopcustomer()
    End Sub

    ''' <summary>
    ''' Builds the branch filter from the current myCmd, so the parameter object matches whichever
    ''' provider StatisticalData created. A new object is made for each query because the collection
    ''' is cleared before every Add.
    ''' </summary>
    Private Function BranchNoParameter() As Object
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@BranchNo"
        mParam.Value = myBranchNo
        Return mParam
    End Function

    ''' <summary>
    ''' Sums Totaldeposit and counts Docno in Ardeposithead for 1 January to 31 December of the
    ''' entered year, for the current branch only.
    ''' </summary>
    Private Sub StatisticalData()
        ' A blank year shows mNotFoundMsg and returns before any connection is touched.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SqlClient and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they already were.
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

        Dim mStr As String = ""
        Dim mFound As Integer = 0
        ' OleDb binds parameters by position with "?", while SqlClient and MySQL bind the named
        ' @BranchNo. The parameter keeps its name either way.
        Dim mBranchNoMark As String = If(myDatabasetype = 0, "?", "@BranchNo")

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The shared connection may still be open from earlier use, and changing
                ' ConnectionString on an open connection is not allowed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The text is converted implicitly to Integer, so a non-numeric year throws and lands
            ' in the Catch below.
            Dim mBeginyear As Integer = TxtSaleyear.Text
            Dim mEndyear As Integer = TxtSaleyear.Text
            ' Years above 2500 are shifted down by 543. For example, 2567 becomes 2024, while 2024
            ' passes through unchanged.
            If mBeginyear > 2500 Then mBeginyear = mBeginyear - 543
            If mEndyear > 2500 Then mEndyear = mEndyear - 543

            ' Dates are built as text and parsed with the invariant culture, so the result does
            ' not depend on the machine's date settings.
            Dim mBegindate As DateTime = DateTime.ParseExact("01/" + (CInt(1)).ToString("00") + "/" + CInt(mBeginyear).ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' December always has 31 days, so the end date is 31/12 of the year, for example
            ' 31/12/2024.
            Dim mEndday As Integer = DateTime.DaysInMonth(mEndyear, 12)

            Dim mEnddate As DateTime = DateTime.ParseExact(mEndday.ToString + "/" + (CInt(12)).ToString("00") + "/" + CInt(mEndyear).ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            Dim mGrandtotal_ As Decimal = 0
            Dim mTotaldoc As Decimal = 0

            mStr = "Select Sum(Totaldeposit) As Grandtotal From Ardeposithead "
            ' The date bounds are inlined as the text returned by SeekDate, and only the branch
            ' goes through a parameter.
            mStr = mStr + " Where Days Between " + SeekDate(mBegindate.Date) + " And " + SeekDate(mEnddate.Date) + " "
            mStr = mStr + " And BranchNo=" + mBranchNoMark + " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.Add(BranchNoParameter())
                mySqldr = .ExecuteReader
            End With
            ' An aggregate query returns one row even when nothing matches. Sum over no rows is
            ' NULL, which is stored as 0.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Grandtotal")) Then
                    mGrandtotal_ = mySqldr("Grandtotal")
                Else
                    mGrandtotal_ = 0
                End If
            End If
            ' The reader must be closed before the next ExecuteReader on the same connection.
            mySqldr.Close()

            ' Counts the same rows the sum covered, using the same date range and branch.
            mStr = "Select Count(Docno) As Totaldoc From Ardeposithead "
            mStr = mStr + " Where Days Between " + SeekDate(mBegindate.Date) + " And " + SeekDate(mEnddate.Date) + " "
            mStr = mStr + " And BranchNo=" + mBranchNoMark + " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.Add(BranchNoParameter())
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Totaldoc")) Then
                    mTotaldoc = mySqldr("Totaldoc")
                Else
                    mTotaldoc = 0
                End If
            End If
            mySqldr.Close()

            ' The total shows two decimals with group separators, for example 1234.5 becomes
            ' "1,234.50" under a culture that uses commas. TxtCashsale receives the document
            ' count, not an amount.
            TxtGrandtotal.Text = mGrandtotal_.ToString("N2")
            TxtCashsale.Text = mTotaldoc.ToString("N0")

            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as a bad year, a connection error or a query error, shows
            ' mErrorMsg followed by the exception text, and the boxes keep their previous values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on success and on failure. Closing an already closed connection has no effect,
            ' so the earlier Close is harmless, and the wait cursor is always restored.
            myConn.Close()
        End Try
    End Sub

End Class
