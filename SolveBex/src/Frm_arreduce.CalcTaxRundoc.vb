' Computes the totals and VAT for the reduction form's grid, maps function keys to form actions,
' and fills in the next document number from the Docno table. CalcTax sums the grid, removes the
' non-VAT rows, then splits the rest by the tax type chosen in ComboTaxtype. While it runs,
' mChkLoop is False, and the Finally block sets it back to True. Rundoc opens a connection for the
' configured database type and builds the number from the branch's Docno row. The seek dialog and
' leaving TxtDocno both load a record through ShowArreduce, and the dialog hands back its choice
' through myFormParameterStrA.
Imports MySql.Data

Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    Private Sub CalcTax()

        Dim TmpLastFocus, I As Integer
        Dim TmpAmount As Decimal
        Dim TmpMid1 As String

        Try
            ' An empty grid leaves every total as it was. The Finally block still sets mChkLoop
            ' back to True.
            If GridView.RowCount = 0 Then Exit Sub
            mChkLoop = False

            'Sumary all except NonVat and set all total
            GridView.UpdateTotalSummary()
            ' This summary covers every row, including the non-VAT ones. Those are subtracted
            ' after the loop below.
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
            TmpLastFocus = GridView.FocusedRowHandle

            'Find NonVat
            TmpAmount = 0
            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        TmpAmount = TmpAmount + GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = TmpLastFocus

            'Set TotalNoVat and Total and VAT
            'Summary Total = Total + NonVat
            'Do Calculate
            TxtTotalamount.Value = TxtTotalamount.Value - TmpAmount
            TxtTotalnovat.Value = TmpAmount
            TmpMid1 = Mid(ComboTaxtype.Text, 1, 1)
            ' Type 1 means the amount already includes VAT. For example, 107 at a rate of 7 gives
            ' tax 107*7/107 = 7.00, and the trade value comes from 107 - 7 passed through
            ' ConV2Unit.
            If TmpMid1 = "1" Then
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round(TxtTotalall.Value * TxtTaxrate.Value / (100 + TxtTaxrate.Value), 2, MidpointRounding.AwayFromZero)
                TxtTotaltrade.Value = Math.Round(ConV2Unit(TxtTotalall.Value - TxtTotaltax.Value), 2, MidpointRounding.AwayFromZero)
            End If
            ' Type 2 means the amount excludes VAT. For example, 100 at a rate of 7 gives tax 7.00
            ' and a total of 107.00.
            If TmpMid1 = "2" Then
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round(TxtTotaltrade.Value * TxtTaxrate.Value / 100, 2, MidpointRounding.AwayFromZero)
                TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
            End If
            ' Type 3 carries no VAT, so trade and total both equal the amount. If the type matches
            ' none of 1 to 3, the three totals keep their previous values.
            If TmpMid1 = "3" Then
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = 0
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
            End If

            ' These two lines re-read the displayed text and round it, so the values match what
            ' the controls show.
            TxtTotaltax.Value = Math.Round(CDec(TxtTotaltax.Text), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CDec(TxtTotaltrade.Text), 2, MidpointRounding.AwayFromZero)
            TxtNewdiff.Value = Math.Round(TxtTotaltrade.Value, 2, MidpointRounding.AwayFromZero)
            ' The new balance is the old money minus the new difference. For example, old 500 and
            ' difference 100 give 400.
            TxtNewmoney.Value = Math.Round(TxtOldmoney.Value - TxtNewdiff.Value, 2, MidpointRounding.AwayFromZero)
            If TmpMid1 = "3" Then
                TxtNewtax.Value = 0
            Else
                TxtNewtax.Value = Math.Round(TxtNewdiff.Value * TxtTaxrate.Value / 100, 2, MidpointRounding.AwayFromZero)
            End If

            ' The new total adds the non-VAT amount back onto the difference and the tax.
            TxtNewtax.Value = Math.Round(TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
            TxtNewall.Value = Math.Round(TxtNewdiff.Value + TxtNewtax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This runs on success, on an error and on the early exit, so mChkLoop is never left
            ' False.
            mChkLoop = True
        End Try

    End Sub

    Private Sub GridView_GotFocus(sender As Object, e As System.EventArgs) Handles GridView.GotFocus
        ' With KeyPreview off, keys go only to the grid's own KeyDown handler below, which repeats
        ' the form shortcuts. It is turned back on when the grid loses focus.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub GridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If

        ' Ctrl+L opens the language form unless myVersion is "SS". The form name is passed to it
        ' through myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                myFormParameterStrA = Me.Name
                Dim NewForm As New Frm_language()
                If myFormSize = "ORG" Then NewForm.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then NewForm.StartPosition = FormStartPosition.CenterScreen
                NewForm.ShowDialog()
                NewForm.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnRundoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnRundoc.Click
        ' The form switches to Add mode and sets mChkrundoc before the number is generated.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    Private Sub Rundoc()

        Dim TmpSQL As String

        ' A myRunDoc value of "N" turns automatic numbering off.
        If myRunDoc = "N" Then
            Exit Sub
        End If

        ' myDatabasetype picks the provider. Any value other than 0, 1 or 2 reuses whatever
        ' objects myConn and myCmd already hold.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select

        TmpSQL = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            '***** Find Last Idno for Add New_Modify source code at here.
            TmpSQL = "Select * From Docno Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = TmpSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row for the branch is used. The run counter is read but not
            ' updated here, so the number is run + 1. For example, a stored run of 41 gives
            ' RunDigit(42). When myWorkBranch is "Y", the branch number and a dash go between the
            ' prefix and the digits.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    'OPT-A Assign by DocrefBranchno & Docno
                    TxtDocno.Text = Microsoft.VisualBasic.Trim(mySqldr.Item("Arreducedocref")) & Microsoft.VisualBasic.Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Arreducedocrun") + 1)
                Else
                    'OPT-B Assig by Docref Docno
                    TxtDocno.Text = Microsoft.VisualBasic.Trim(mySqldr.Item("Arreducedocref")) & RunDigit(mySqldr.Item("Arreducedocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' An error shows the message and closes the connection.
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        Dim NewForm As New Frm_seekarreduce
        If myFormSize = "ORG" Then NewForm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then NewForm.StartPosition = FormStartPosition.CenterScreen
        NewForm.ShowDialog(Me)
        NewForm.Dispose()
        ' The seek dialog leaves the chosen document in myFormParameterStrA. A blank value means
        ' nothing was chosen.
        If Microsoft.VisualBasic.Trim(myFormParameterStrA).Length > 0 Then
            ShowArreduce(myFormParameterStrA)
        End If
    End Sub

    Private Sub TxtDocno_Leave(sender As Object, e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving TxtDocno with any text loads that document.
        If TxtDocno.Text.Length > 0 Then
            ShowArreduce(TxtDocno.Text)
        End If
    End Sub

End Class
