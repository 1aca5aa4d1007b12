' Fills stock-count and location cells of the focused row in the GridViewStcode grid from database
' lookups. ShowStcount and ShowLocationcode each build a fresh connection and command for the
' provider picked by myDatabasetype, open them with myStrConn, and run one parameterized query
' through the shared myCmd and mySqldr. ParamName and AddParam keep placeholders and parameters in
' step across providers. The location lookup runs after the user closes the Frm_seekstlocation
' dialog opened from the cell's button, and reads the chosen code from myFormParameterStrA.
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the Stcodecount row that matches the focused row's Stcode and the Stitem held in
    ''' myFormParameterStrA, copies Stitem, Stcut and Usecount into the row, then recalculates cost.
    ''' SeekCode is only tested for being empty. For example, Stcut 12 and Quan 3 give Stquan 36,
    ''' and CalcCost receives 12.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)
        ' Cases 0, 1 and 2 select OleDb, SQL Server and MySQL objects, and each call starts with a
        ' new command whose parameter list is empty.
        Select Case myDatabasetype
            Case 0 'access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim Qty As Decimal
        Qty = 0
        Dim myItem As String
        Dim TQty2 As Decimal
        ' Stays 0 when no matching row exists, so CalcCost still runs with a quantity of 0.
        TQty2 = 0
        Dim SqlExp As String
        Dim myReader As OleDb.OleDbDataReader
        Dim myReader1 As SqlClient.SqlDataReader
        Dim myReader2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim Costtype As String
        Try
            If SeekCode.Length = 0 Then Exit Sub
            ' mChkLoop is false while the grid is being written, and the Finally block sets it
            ' back to true even after an early exit or an error.
            mChkLoop = False
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Costtype = ""
            myItem = GridViewStcode.GetFocusedRowCellValue("Stcode")
            SqlExp = "Select * From Stcodecount Where Stcode =" & ParamName("Stcode")
            SqlExp = SqlExp & " And Stitem =" & ParamName("Stitem")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlExp
                .Connection = myConn
                ' Parameters must be added in placeholder order, because with Access the
                ' placeholders are positional "?" marks. A null Stcode cell is sent as an empty
                ' string.
                AddParam("Stcode", If(myItem, ""))
                ' CDec throws on a non-numeric value, which lands in the Catch block and shows the
                ' message.
                AddParam("Stitem", CDec(myFormParameterStrA))
                mySqldr = .ExecuteReader
            End With
            Qty = GridViewStcode.GetFocusedRowCellValue("Quan") 'chk qty*item โดย item คือจำนวนชิ้น/ลัง
            ' Read moves to the first row, and only that row is used.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                'ไม่ต้องคำนวณ usecount * stitem'
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stquan"), (mySqldr.Item("Stcut")) * Qty) '@12/10/2560
                TQty2 = mySqldr.Item("Stcut")
            End If
            mySqldr.Close()
            Costtype = GridViewStcode.GetFocusedRowCellValue("Costtype")
            CalcCost(myItem, TQty2, Costtype)
            CalcSumCost()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Passes the focused row's code, description, use count and Stcut to the lookup dialog. After
    ''' the dialog closes, a non-blank myFormParameterStrA is taken as the chosen location code.
    ''' </summary>
    Private Sub RpLocationcode_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        Dim frm As New Frm_seekstlocation()
        frm.TxtStcode.Text = GridViewStcode.GetFocusedRowCellValue("Stcode")
        frm.TxtStdes.Text = GridViewStcode.GetFocusedRowCellValue("Stdes")
        frm.TxtUsecount.Text = GridViewStcode.GetFocusedRowCellValue("Usecount")
        frm.mStcut = GridViewStcode.GetFocusedRowCellValue("Stcut")
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowLocationcode(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Copies Locationcode into the focused row only when the code exists in the Locationcode
    ''' table; otherwise the row is left unchanged.
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0 'access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim SqlExp As String
        Dim myReader As OleDb.OleDbDataReader
        Dim myReader1 As SqlClient.SqlDataReader
        Dim myReader2 As MySql.Data.MySqlClient.MySqlDataReader
        Try
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlExp = "Select * From Locationcode Where Locationcode=" & ParamName("Locationcode")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlExp
                .Connection = myConn
                AddParam("Locationcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Function ParamName(ByVal Name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & Name
    End Function

    ''' <summary>
    ''' Creates the parameter through the current command so it has that provider's type. The name
    ''' is always "@" plus Name, which OleDb ignores in favour of position.
    ''' </summary>
    Private Sub AddParam(ByVal Name As String, ByVal Value As Object)
        Dim prm As Object = myCmd.CreateParameter()
        prm.ParameterName = "@" & Name
        prm.Value = Value
        myCmd.Parameters.Add(prm)
    End Sub

End Class
