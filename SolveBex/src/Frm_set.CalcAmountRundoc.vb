' Code for the set form: it checks stock on hand before the focused grid row may use an item,
' recalculates the set's total and per-unit cost from the grid's Sumcost summary, maps function
' keys to form actions, and proposes the next document number from the Docno table. All queries
' share the form-level myConn, myCmd and mySqldr objects. SqlParamName builds each placeholder,
' and AddSqlParameter adds the value. CheckQuanInStockTotal expects myConn and myCmd to exist
' already, and Rundoc is where this code creates them for the configured database type.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    Private Function SqlParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & mName
    End Function

    Private Sub CheckQuanInStockTotal(ByVal mStquan As Decimal)
        ' A setting of "N" turns off the whole stock check.
        If myCalcStockTotal = "N" Then
            Exit Sub
        End If

        Dim mySql As String = ""
        Dim mQuan As Decimal
        Dim mStockminus As String

        Try

            ' Closing first matters because a connection string cannot be changed while the
            ' connection is open.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' The default is "Y", so an item code with no row in Stcodemain is treated like an
            ' item that allows negative stock, and the check ends early.
            mStockminus = "Y"
            mySql = "Select * From Stcodemain Where Stcode =" & SqlParamName("Stcode") & " "
            myCmd.Parameters.Clear()
            AddSqlParameter("Stcode", "" & GridView.GetFocusedRowCellValue("Stcode"))
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mStockminus = mySqldr.Item("Stminus")
            End If
            mySqldr.Close()

            ' Only items whose Stminus flag is not "Y" go on to the on-hand quantity check.
            If mStockminus = "Y" Then
                Exit Sub
            End If

            mySql = "Select * From Stocklocation Where Stcode =" & SqlParamName("Stcode") & " "
            myCmd.Parameters.Clear()
            AddSqlParameter("Stcode", "" & GridView.GetFocusedRowCellValue("Stcode"))
            ' When SNtype is "N", only the row's own location is counted. Otherwise quantities are
            ' summed over every location holding the item.
            If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                mySql = mySql & " And Locationcode =" & SqlParamName("Locationcode") & " "
                AddSqlParameter("Locationcode", "" & GridView.GetFocusedRowCellValue("Locationcode"))
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Null quantities are skipped. For example, location rows of 5, null and 3 give 8, and
            ' a requested mStquan of 10 gives 8 - 10 = -2, which triggers the warning.
            mQuan = 0
            Do While mySqldr.Read()
                If Not IsDBNull(mySqldr.Item("Quan")) Then
                    mQuan = mQuan + CDec(mySqldr.Item("Quan"))
                End If
            Loop
            mySqldr.Close()


            ' Only an explicit "N" raises the warning, so any other Stminus value passes without
            ' one.
            If mStockminus = "N" Then
                If mQuan - mStquan < 0 Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    ' The rejected row is reset to blank or default values, so the item that would
                    ' drive stock negative does not stay in the grid.
                    mChkLoop = False
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "1")
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)

                    mChkLoop = True
                    GridView.Focus()

                    Exit Sub
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        Finally
            ' Finally also runs on the early Exit Sub paths, so parameters are cleared and the
            ' connection closed on every return from inside the Try.
            myCmd.Parameters.Clear()
            myConn.Close()

        End Try
    End Sub
    ''' <summary>
    ''' With mType "Set", the total is first recomputed from set cost × input quantity. Otherwise
    ''' the focused row's Sumcost becomes Cost × Quan rounded to 2 places, for example 3 × 12.50 =
    ''' 37.50.
    ''' </summary>
    Private Sub CalcAmount(ByVal mType As String)

        Dim mQuan As Decimal = 0
        Dim mCost As Decimal = 0
        Dim mSumcost As Decimal = 0

        Try
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mCost = GridView.GetFocusedRowCellValue("Cost")
            If mType = "Set" Then
                TxtTotalsetcost.Value = Math.Round(TxtSetcost.Value * TxtSetinputquan.Value, 2)
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), Math.Round(mCost * mQuan, 2))

            End If


            ' The footer summary must be refreshed before reading SummaryValue, or it would still
            ' hold the sum from before the row change.
            Me.GridView.UpdateTotalSummary()

            Dim mCostsum As Decimal = 0

            mCostsum = CDec(Sumcost.SummaryItem.SummaryValue)

            ' Both branches end here, so the grid's Sumcost total replaces the value set in the
            ' "Set" branch. For example, a sum of 150 with an input quantity of 4 gives a per-unit
            ' set cost of 37.5.
            TxtTotalsetcost.Value = mCostsum
            TxtSetcost.Value = mCostsum / TxtSetinputquan.Value

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try


    End Sub

    ''' <summary>
    ''' KeyPreview is off while the grid has focus, so the form does not handle keys before
    ''' GridView_KeyDown does. LostFocus turns it back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        Me.KeyPreview = False

    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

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
        ' In VB, "=" binds tighter than And, so this tests Ctrl together with L. The language form
        ' gets this form's name through myFormParameterStrA and is placed according to myFormSize.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim myForm As New Frm_language
                If myFormSize = "ORG" Then
                    myForm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    myForm.StartPosition = FormStartPosition.CenterScreen
                End If
                myForm.ShowDialog()
                myForm.Dispose()
            End If

        End If

    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The form is put into Add mode and mChkrundoc is set to "Y" before a new number is
        ' requested.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()

    End Sub
    Private Sub Rundoc()
        ' A myRunDoc setting of "N" turns off automatic numbering.
        If myRunDoc = "N" Then
            Exit Sub
        End If

        'Select Case System
        Select Case myDatabasetype
            Case 0 'access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand

            Case 1 'sql
                myConn = New SqlConnection
                myCmd = New SqlCommand

            Case 2 'mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        Try
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If
            myConn.ConnectionString = myStrConn
            myConn.Open()

            mySql = "Select * From Docno Where BranchNo = " & SqlParamName("BranchNo") & " "
            myCmd.Parameters.Clear()
            AddSqlParameter("BranchNo", "" & myBranchNo)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row for the branch is used, and the proposed number is
            ' Setdocrun + 1 passed through RunDigit. For example, Setdocref "ST", branch "01" and
            ' Setdocrun 41 give "ST01-" & RunDigit(42) when myWorkBranch is "Y". The counter
            ' itself is not updated here.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    TxtDocno.Text = Trim(mySqldr.Item("Setdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Setdocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr.Item("Setdocref")) & RunDigit(mySqldr.Item("Setdocrun") + 1)
                End If
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The search form returns the chosen document number through myFormParameterStrA, and a
    ''' non-blank value is loaded with ShowSet.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myForm As New Frm_seekset
        If myFormSize = "ORG" Then
            myForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myForm.StartPosition = FormStartPosition.CenterScreen
        End If
        myForm.ShowDialog(Me)
        myForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowSet(myFormParameterStrA)
        End If

    End Sub

    ''' <summary>
    ''' Any non-empty number is looked up when the box loses focus, including one just proposed by
    ''' Rundoc.
    ''' </summary>
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        If TxtDocno.Text.Length > 0 Then
            ShowSet(TxtDocno.Text)
        End If

    End Sub
End Class
