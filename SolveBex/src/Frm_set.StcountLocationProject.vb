' Handles one item row in Frm_set's grid, plus the project code box, by looking up items,
' locations and projects in whichever database myDatabasetype selects: OleDb, SQL Server or MySQL.
' Each lookup builds a new myConn and myCmd, opens the connection with myStrConn, adds parameters
' through AddSqlParameter, reads one row into the shared reader mySqldr, copies its fields to the
' focused grid row or the text boxes, and closes the connection. The picker dialogs hand back
' their choice through the shared myFormParameterStrA, which is read once the modal dialog closes.
' myCalcStockTotal set to "N" picks CheckQuanInStock and CalcCost; any other value picks the
' StockTotal variants.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the parameter on the current myCmd, so it must run after myCmd is built for the
    ''' current provider. The text it returns is the placeholder to put into the SQL string.
    ''' </summary>
    Private Function AddSqlParameter(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        ' OleDb binds "?" placeholders by position, so parameters must be added in the order their
        ' placeholders appear in the SQL, as Stcode and then Stitem below.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Fills Stitem, Stcut, Usecount and Stquan on the focused row from Stcodecount, then runs the
    ''' stock check, the cost calculation and CalcAmount in that order.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)
        ' Any value other than 0, 1 or 2 leaves the previous myConn and myCmd in place.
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

        Dim mPqty As Decimal = 0
        Dim mOneQuan As String
        Dim mStockcut As Decimal = 0
        Dim mSqlStr As String
        Dim mStquan As Decimal = 0

        Dim mCostType As String
        Dim mDr As OleDbDataReader
        Dim mDrSQL As SqlDataReader
        Dim mDrMySql As MySqlDataReader

        Try
            ' SeekCode is used only for this blank check. The lookup keys come from the row's
            ' Stcode and myFormParameterStrA, so the result depends on whatever last set that
            ' shared value.
            If SeekCode.Length = 0 Then Exit Sub
            ' mChkLoop stays False while the cells are written. The Finally sets it back to True
            ' on every exit, including this early exit and any error.
            mChkLoop = False
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '*************************************************************'
            '**************  Item code Select For Cost  ******************'
            '*************************************************************'
            mCostType = ""
            mStquan = 0
            mOneQuan = GridView.GetFocusedRowCellValue("Stcode")
            mSqlStr = "Select * From Stcodecount Where Stcode =" & AddSqlParameter("Stcode", mOneQuan)
            mSqlStr = mSqlStr & " And Stitem =" & AddSqlParameter("Stitem", myFormParameterStrA)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader()
                ' Clearing the parameters here lets the next lookup reuse myCmd without carrying
                ' over stale parameters.
                .Parameters.Clear()
            End With

            mPqty = CDec(GridView.GetFocusedRowCellValue("Quan"))
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Stock quantity is the per-unit cut times the row quantity. For example, Stcut
                ' 2.5 and Quan 4 give Stquan 10.
                mStquan = CDec(mySqldr.Item("Stcut") * mPqty)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mStquan)
                mStockcut = CDec(mySqldr.Item("Stcut"))
            End If
            ' If no row matched, mStquan and mStockcut stay 0, and those zeros are what the stock
            ' and cost helpers receive.
            mySqldr.Close()
            '****************** Item Select *******************'
            mCostType = GridView.GetFocusedRowCellValue("Costtype")
            If myCalcStockTotal = "N" Then
                CheckQuanInStock(mStquan)
            Else
                CheckQuanInStockTotal(mStquan)
            End If
            If myCalcStockTotal = "N" Then
                CalcCost(mOneQuan, mStockcut, mCostType, "")
            Else
                CalcCostStockTotal(mOneQuan, mStockcut, mCostType, "")
            End If
            CalcAmount("")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' Runs even after Exit Sub inside the Try, so the flag is never left False.
            mChkLoop = True
        End Try
    End Sub
    Private Sub RpLocationcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        ' The location picker opens only when the row holds an item code without serial or lot:
        ' serial and lot rows keep a blank location, their stock is taken by serial or lot.
        If GridView.GetFocusedRowCellValue("Stcode") = "" Or GridView.GetFocusedRowCellValue("SNtype") <> "N" Then Exit Sub
        ' The picker is preloaded with the row's code, description, Usecount and Stcut. Its chosen
        ' location comes back in myFormParameterStrA.
        Dim frm As New Frm_seekstlocation
        frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        frm.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
        frm.mStcut = GridView.GetFocusedRowCellValue("Stcut")
        frm.ShowDialog(Me)
        frm.Dispose()
        ' A blank result, for example when the picker is closed without a choice, leaves the row
        ' untouched.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowLocationcode(myFormParameterStrA)
        End If
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Writes the location code onto the focused row if Locationcode holds it, then repeats the
    ''' stock check for the row's existing Stquan.
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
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

        Dim mSqlStr As String
        Dim mDr As OleDbDataReader
        Dim mDrSQL As SqlDataReader
        Dim mDrMySql As MySqlDataReader
        Dim mPqty As Decimal
        Try
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlStr = "Select * From Locationcode Where Locationcode=" & AddSqlParameter("Locationcode", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader()
                .Parameters.Clear()
            End With

            mySqldr.Read()
            ' An unknown code leaves the cell as it was, yet the stock check below still runs.
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            mySqldr.Close()

            ' Stquan is the value ShowStcount computed as Stcut times Quan, so that must run
            ' before this call.
            mPqty = GridView.GetFocusedRowCellValue("Stquan")

            '******* Check Locationcode Quantity In Stock ***********'
            If myCalcStockTotal = "N" Then
                CheckQuanInStock(mPqty)
            Else
                CheckQuanInStockTotal(mPqty)
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtProjectcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProjectcode.Leave
        ' The Trim check skips whitespace-only text, but the untrimmed text is what gets passed
        ' on.
        If Trim(TxtProjectcode.Text).Length > 0 Then
            ShowProjectcode(TxtProjectcode.Text)
        End If
    End Sub
    Private Sub BtnSeekProjectcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekProjectcode.Click
        Dim frm As New Frm_seekprojectcode
        ' "ORG" places the picker at the stored screen coordinates and "FHD" centres it. Any other
        ' value keeps the form's default placement.
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowProjectcode(myFormParameterStrA)
        End If
    End Sub
    ''' <summary>
    ''' A blank code returns before any connection or command is created.
    ''' </summary>
    Private Sub ShowProjectcode(ByVal SeekCode As String)
        Dim mSqlStr As String
        Dim mDr As OleDbDataReader
        Dim mDrSQL As SqlDataReader
        Dim mDrMySql As MySqlDataReader
        Dim ex As Exception
        If SeekCode.Length = 0 Then Exit Sub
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
        mSqlStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlStr = "Select * From Projectcode Where Projectcode=" & AddSqlParameter("Projectcode", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                mySqldr = .ExecuteReader()
                .Parameters.Clear()
            End With

            mySqldr.Read()
            ' On a match, both boxes are overwritten with the stored values. With no match, the
            ' typed code and the old description stay as they are.
            If mySqldr.HasRows = True Then
                TxtProjectcode.Text = mySqldr.Item("Projectcode")
                TxtProjectdes.Text = mySqldr.Item("Projectdes")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The Handles clause wires this handler to BtnRefreshSetlocation despite its name. All the
    ''' work is done by SetLocationcodeCard.
    ''' </summary>
    Private Sub BtnRefreshSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefreshSetlocation.Click
        SetLocationcodeCard()
    End Sub
End Class
