' Runs the item grid of the receive-other form and the toolbar actions around it. When a Stcode,
' Quan or Cost cell changes, the code reloads item data, checks the quantity against the item's
' serial or lot rows, derives the stock quantity, and recomputes the row amounts and the document
' total. Key handling switches the form's KeyPreview as the grid gains and loses focus, so
' function keys act through the grid's own KeyDown. Dialogs hand their result back through the
' shared myFormParameterStrA. Rundoc builds the next document number from the branch's Docno row,
' using a connection created for the configured database type.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cell edits are handled here only while mChkLoop is True. While it is False, changes are
    ''' ignored.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim mStcode As String

        Dim mSumquan As Decimal
        Dim mSumlotquan As Decimal
        Dim mStockquan As Decimal
        Dim mFirstrow As Integer
        Dim mLastrow As Integer
        Dim mFirstrowSn As Integer
        Dim mLastrowSn As Integer
        Dim mFirstrowLot As Integer
        Dim mLastrowLot As Integer

        If mChkLoop = True Then

            If e.Column.Name = "Stcode" Then
                mStcode = CType(e.Value, String)
                ' An item code of "-" is not looked up.
                If Trim(mStcode) <> "-" Then
                    ShowStcode(mStcode, 1)
                End If

            End If

            If e.Column.Name = "Quan" Then
                mSumquan = 0
                mSumlotquan = 0
                ' For serial-tracked items, each mySN row with the same Item counts as one unit.
                ' With 3 such rows and Quan typed as 5, the warning shows, Quan is reset to 3, and
                ' the sub exits before Stquan and the amounts are recalculated.
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                    mFirstrowSn = 0
                    mLastrowSn = myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                    For mFirstrow = mFirstrowSn To mLastrowSn
                        If myDsRecvOtherSN.Tables("mySN").Rows(mFirstrow).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mSumquan = mSumquan + 1
                        End If
                    Next mFirstrow

                    If mSumquan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mSumquan)
                        Exit Sub
                    End If
                End If

                ' For lot-tracked items, the Lotquan values of the matching lots are summed. Lots
                ' of 4 and 6 allow only a Quan of 10.
                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                    mFirstrowLot = 0
                    mLastrowLot = myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                    For mFirstrow = mFirstrowLot To mLastrowLot
                        If myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mFirstrow).Item("Item") = GridView.GetFocusedRowCellValue("Item") Then
                            mSumquan = mSumquan + myDsRecvOtherLot.Tables("Recvotherlotno").Rows(mFirstrow).Item("Lotquan")
                        End If
                    Next mFirstrow

                    If mSumquan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mSumquan)
                        Exit Sub
                    End If
                End If

                ' The stock quantity is the entered quantity times the unit's Stcut factor. For
                ' example, 2 entered with an Stcut of 12 stores 24 in Stquan.
                mStockquan = e.Value * GridView.GetFocusedRowCellValue("Stcut")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mStockquan)
                CalcAmount()
            End If
            ' A cost change does not affect the stock quantity, so only the amounts are
            ' recalculated.
            If e.Column.Name = "Cost" Then
                CalcAmount()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sumcost and Amount both hold quantity times cost for the focused row, rounded to 2 places
    ''' with Math.Round's default midpoint-to-even rule. For example, 3 × 1.255 = 3.765 gives 3.76.
    ''' An empty or non-numeric cell makes the conversion throw, and the message box reports it.
    ''' </summary>
    Private Sub CalcAmount()
        Dim mQuan As Decimal = 0
        Dim mCost As Decimal = 0
        Dim mAmount As Decimal = 0

        Try
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), Math.Round(mCost * mQuan, 2))

            mAmount = mCost * mQuan
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), Math.Round(mAmount, 2))

            ' The summary must be refreshed before SummaryValue is read. Otherwise TxtTotalamount
            ' would miss the amount that was just set.
            GridView.UpdateTotalSummary()
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' While the grid has focus, the form does not preview keys, so the shortcuts below are handled
    ''' once, by the grid.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Key previewing is restored so the form can handle keys again once the grid loses focus.
    ''' </summary>
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub

    'Keydown Event**********************************************************************************
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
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

        ' The language dialog receives this form's name through myFormParameterStrA. It is not
        ' offered when myVersion is "SS".
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim mySelectwidth As New Frm_language
                ' "ORG" places the dialog at the stored screen coordinates, and "FHD" centres it.
                ' Any other value leaves the default position.
                If myFormSize = "ORG" Then
                    mySelectwidth.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    mySelectwidth.StartPosition = FormStartPosition.CenterScreen
                End If
                mySelectwidth.ShowDialog()
                mySelectwidth.Dispose()
            End If
        End If
    End Sub

    'Click Event**********************************************************************************
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The form is switched to Add mode and the run-number flag is set before a new number is
        ' requested.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim MyChildForm As New Frm_seekrecvother

        If myFormSize = "ORG" Then
            MyChildForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            MyChildForm.StartPosition = FormStartPosition.CenterScreen
        End If

        MyChildForm.ShowDialog(Me)
        MyChildForm.Dispose()

        ' The seek dialog returns the chosen document number in myFormParameterStrA. A blank value
        ' means nothing is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRecvother(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Leaving a non-empty document number box loads that document.
    ''' </summary>
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        If TxtDocno.Text.Length > 0 Then
            ShowRecvother(TxtDocno.Text)
        End If
    End Sub

    Private Sub Rundoc()
        Dim mQuery As String
        Dim mSqldr As OleDbDataReader
        Dim mSqlDr2 As SqlDataReader
        Dim mSqlDr3 As MySqlDataReader

        ' When myRunDoc is "N", automatic numbering is off and TxtDocno keeps whatever was typed.
        If myRunDoc = "N" Then
            Exit Sub
        End If

        ' Case 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other value reuses the existing
        ' myConn and myCmd.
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

        mQuery = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mQuery = "Select * From Docno"
            ' OleDb binds the "?" placeholder by position, while the other providers bind by name.
            ' That lets the single "@BranchNo" parameter serve all three.
            mQuery = mQuery & " Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mQuery
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row of the branch is used. If the branch has no row, TxtDocno
            ' is left unchanged.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                'Add Data
                If myWorkBranch = "Y" Then
                    ' The number is the prefix, the branch number, a dash and RunDigit of the
                    ' counter plus one. For example, prefix "RO", branch "01" and counter 41 give
                    ' "RO01-" followed by RunDigit(42). The stored counter is only read here, not
                    ' incremented.
                    TxtDocno.Text = Trim(mySqldr.Item("Recvotherdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Recvotherdocrun") + 1)
                Else
                    ' Without branch-specific numbering, the branch number and dash are left out.
                    TxtDocno.Text = Trim(mySqldr.Item("Recvotherdocref")) & RunDigit(mySqldr.Item("Recvotherdocrun") + 1)
                End If
            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On any error the connection is still closed, so the next call can reopen it.
            myConn.Close()
        End Try
    End Sub
End Class
