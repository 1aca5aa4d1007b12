' Looks up stock-count, location and project records for the receiving form and opens the seek and
' calculator dialogs that feed those lookups. Each lookup rebuilds the shared myConn and myCmd for
' the provider chosen by myDatabasetype, opens them with myStrConn and reads only the first row
' through the shared mySqldr. Dialogs return their choices in the shared myFormParameterStrA, B
' and C, which the handlers read after ShowDialog returns. ShowStcount writes the count data into
' the focused grid row, then recomputes cost and amount for that row.
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Despite its name, SeekCode is only tested for emptiness; the query matches the focused row's
    ''' Stcode and the item held in myFormParameterStrA.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)
        ' Value 0 selects OleDb, 1 SqlClient and 2 MySQL; any other value leaves the connection
        ' and command from an earlier call in myConn and myCmd.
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
        Dim mStquan As Decimal = 0
        Dim mStcode As String
        Dim mStcut As Decimal = 0
        Dim mSqlStr As String
        Dim myAdapter As OleDb.OleDbDataReader
        Dim mySqlAdapter As SqlClient.SqlDataReader
        Dim mMySqlAdapter As MySql.Data.MySqlClient.MySqlDataReader
        Dim mCostType As String
        Dim mParam As Object
        Try
            ' The early Exit Sub still runs the Finally block, so mChkLoop ends up True even when
            ' nothing is looked up.
            If SeekCode.Length = 0 Then
                Exit Sub
            Else
                ' mChkLoop stays False while this method writes cells into the row, and is set
                ' back to True in Finally on every exit path.
                mChkLoop = False
            End If
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCostType = ""
            mStcode = GridView.GetFocusedRowCellValue("Stcode")
            ' OleDb binds "?" placeholders by position, so the parameters must be added in the
            ' order Stcode then Stitem; the other providers match the "@" names.
            mSqlStr = "Select * From Stcodecount Where Stcode =" & If(myDatabasetype = 0, "?", "@Stcode")
            mSqlStr = mSqlStr & " And Stitem =" & If(myDatabasetype = 0, "?", "@Stitem")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                mParam = .CreateParameter
                mParam.ParameterName = "@Stcode"
                ' A null Stcode cell is sent as an empty string rather than Nothing.
                mParam.Value = If(mStcode, "")
                .Parameters.Add(mParam)
                mParam = .CreateParameter
                mParam.ParameterName = "@Stitem"
                mParam.Value = myFormParameterStrA
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Quan is read before the record; CDec throws on an empty or non-numeric cell, and the
            ' Catch block then reports it.
            mStquan = CDec(GridView.GetFocusedRowCellValue("Quan"))
            mySqldr.Read()
            ' Only the first matching row is used. When there is no match, the row keeps its
            ' values and mStcut stays 0, but the cost calculation below still runs with that zero.
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                ' Stock quantity is the per-unit cut times the row quantity; for example, Stcut 12
                ' with Quan 3 gives Stquan 36.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * mStquan)
                mStcut = mySqldr.Item("Stcut")
            End If
            mySqldr.Close()

            mCostType = GridView.GetFocusedRowCellValue("Costtype")
            ' Only the exact value "N" selects CalcCost; every other value, including empty, uses
            ' CalcCostStockTotal.
            If myCalcStockTotal = "N" Then
                CalcCost(mStcode, mStcut, mCostType)
            Else
                CalcCostStockTotal(mStcode, mStcut, mCostType)
            End If
            ' CalcAmount runs after the cost call, so it works from the cost just computed.
            CalcAmount()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub RpLocationcode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        ' An empty Locationcode cell does nothing; the location dialog opens only when the row
        ' already holds a code.
        If GridView.GetFocusedRowCellValue("Locationcode") = "" Then
        Else
            Dim myStForm As New Frm_seekstlocation
            myStForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            myStForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            myStForm.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
            ' The row's cut is handed to the location dialog together with the stock code,
            ' description and use count.
            myStForm.mStcut = GridView.GetFocusedRowCellValue("Stcut")
            myStForm.ShowDialog(Me)
            myStForm.Dispose()
            ' The dialog leaves its choice in myFormParameterStrA; a blank or whitespace result
            ' skips the lookup.
            If Trim(myFormParameterStrA).Length > 0 Then ShowLocationcode(myFormParameterStrA)
            KeyPreview = False
        End If
    End Sub

    ''' <summary>
    ''' Confirms the chosen code exists in Locationcode and writes the stored value into the focused
    ''' row; an unknown code leaves the cell unchanged.
    ''' </summary>
    Private Sub ShowLocationcode(ByVal SeekCode As String)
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
        Dim mSqlStr As String
        Dim myAdapter As OleDb.OleDbDataReader
        Dim mySqlAdapter As SqlClient.SqlDataReader
        Dim mMySqlAdapter As MySql.Data.MySqlClient.MySqlDataReader
        Dim mParam As Object
        Try
            If SeekCode.Length = 0 Then
                Exit Sub
            End If
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlStr = "Select * From Locationcode Where Locationcode=" & If(myDatabasetype = 0, "?", "@Locationcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                mParam = .CreateParameter
                mParam.ParameterName = "@Locationcode"
                mParam.Value = SeekCode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            ' Read advances to the first row; HasRows then decides whether that row is copied into
            ' the grid.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub RpReduceitemmoney_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim mCalcForm As New Frm_calcreduce
        mCalcForm.Location = New Point(159, 101)
        ' A positive percent opens the calculator in percent mode ("%" in myFormParameterStrC);
        ' otherwise it opens in money mode ("$") with the current discount amount.
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            mCalcForm.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            mCalcForm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        ' The calculator's base is Cost times Quan; for example, Cost 50 and Quan 4 give a base of
        ' 200.
        mCalcForm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Cost") * GridView.GetFocusedRowCellValue("Quan")
        mCalcForm.ShowDialog(Me)
        mCalcForm.Dispose()
        ' After the dialog closes, myFormParameterStrA holds the money discount and
        ' myFormParameterStrB the percent; both are converted with CDec and written to the row.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        KeyPreview = False
    End Sub

    Private Sub BtnSeekProjectcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekProjectcode.Click
        Dim mSeekForm As New Frm_seekprojectcode
        ' "ORG" places the dialog at myScreenX, myScreenY, "FHD" centres it, and any other value
        ' keeps the form's default position.
        If myFormSize = "ORG" Then
            mSeekForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mSeekForm.StartPosition = FormStartPosition.CenterScreen
        End If
        mSeekForm.ShowDialog(Me)
        mSeekForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then ShowProjectcode(myFormParameterStrA)
    End Sub

    ''' <summary>
    ''' Fills TxtProjectcode only when the code is found in Projectcode; otherwise the text box is
    ''' left as it was.
    ''' </summary>
    Private Sub ShowProjectcode(ByVal SeekCode As String)
        Dim mSqlStr As String
        Dim myAdapter As OleDb.OleDbDataReader
        Dim mySqlAdapter As SqlClient.SqlDataReader
        Dim mMySqlAdapter As MySql.Data.MySqlClient.MySqlDataReader
        Dim mParam As Object
        If SeekCode.Length = 0 Then
            Exit Sub
        End If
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
        mSqlStr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlStr = "Select * From Projectcode Where Projectcode=" & If(myDatabasetype = 0, "?", "@Projectcode")
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                mParam = .CreateParameter
                mParam.ParameterName = "@Projectcode"
                mParam.Value = SeekCode
                .Parameters.Add(mParam)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtProjectcode.Text = mySqldr.Item("Projectcode")
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtOpencode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtOpencode.Leave
        ' Leaving the field runs the lookup with whatever text was typed, as long as it is not
        ' empty.
        If TxtOpencode.Text.Length > 0 Then ShowOpencode(TxtOpencode.Text)
    End Sub

    Private Sub BtnSeekOpencode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekOpencode.Click
        Dim mSeekForm As New Frm_seekopencode
        If myFormSize = "ORG" Then
            mSeekForm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mSeekForm.StartPosition = FormStartPosition.CenterScreen
        End If
        mSeekForm.ShowDialog(Me)
        mSeekForm.Dispose()
        ' The same blank check as the project seek: a whitespace-only result from the dialog does
        ' not trigger ShowOpencode.
        If Trim(myFormParameterStrA).Length > 0 Then ShowOpencode(myFormParameterStrA)
    End Sub
End Class
