' Fills the transfer form's grid rows with stock-count data and prepares table layouts for the
' grid, using Access, SQL Server or MySQL as chosen by myDatabasetype. Clicking the Usecount
' button opens a lookup dialog for the focused row. If myFormParameterStrA is non-blank
' afterwards, ShowStcount reads the matching Stcodecount row, writes its figures into the focused
' row, and then calls CheckQuanInStock and CalcCost. SetTempBarcode and SetTempBlank each run a
' select filtered on a fixed code to get a table's columns, putting the result into myDsBarcode or
' into the grid's data source. All methods share the form-wide myConn, myCmd and myAdapter, and
' the mChkLoop flag, which is lowered while cells are written and raised again at the end.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    Private Sub RpUsecount_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUsecount.ButtonClick
        Dim Frm As New Frm_seekstcount
        Frm.Location = New Point(159, 101)
        Frm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        Frm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        Frm.ShowDialog(Me)
        Frm.Dispose()
        ' myFormParameterStrA is read only after the dialog has closed and been disposed; a blank
        ' or space-only value leaves the row unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcount(myFormParameterStrA)
            mChkLoop = False
            ' The picked value goes into the Item cell only after ShowStcount has filled the other
            ' cells, and mChkLoop is cleared just for this write.
            GridView.SetFocusedRowCellValue(GridView.Columns("Item"), myFormParameterStrA)
            mChkLoop = True
        End If
        ' KeyPreview is turned off on every click, whether or not a value was picked.
        Me.KeyPreview = False
    End Sub
    Private Sub ShowStcount(ByVal SeekCode As String)

        ' Any other myDatabasetype keeps the previous myConn and myCmd objects.
        Select Case myDatabasetype
            'Connect To Databases
            Case Is = 0 'Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case Is = 1 'Sqlserver
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case Is = 2 'MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mStquan As Decimal = 0
        Dim mStItem As String
        Dim mStcutmain As Decimal = 0
        Dim mSqlStr As String
        Dim mCostType As String
        Dim mQuanincost As Decimal
        Try
            ' Exit Sub here still runs the Finally block, so mChkLoop ends up True.
            If SeekCode.Length = 0 Then Exit Sub
            mChkLoop = False
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCostType = ""
            mQuanincost = 0
            ' The focused row's Stcode is bound to @Stcode, while @Stitem comes from
            ' myFormParameterStrA through CDec; non-numeric text makes CDec throw, which lands in
            ' the Catch.
            mStItem = GridView.GetFocusedRowCellValue("Stcode")
            ''Lay thong tin ton kho
            mSqlStr = "Select * From Stcodecount Where Stcode = @Stcode"
            mSqlStr = mSqlStr & " And Stitem = @Stitem"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                .Parameters.AddWithValue("@Stcode", mStItem)
                .Parameters.AddWithValue("@Stitem", CDec(myFormParameterStrA))
                mySqldr = .ExecuteReader
            End With


            mStquan = GridView.GetFocusedRowCellValue("Quan")

            mCostType = GridView.GetFocusedRowCellValue("Costtype")
            ' Only the first matching row is read. With no match, mQuanincost and mStcutmain stay
            ' 0, and both follow-up calls receive 0.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr("Usecount"))
                ' Stquan is the row's Quan multiplied by the per-item Stcut; for example, Quan 4
                ' and Stcut 2.5 give Stquan 10.
                mQuanincost = mySqldr("Stcut") * mStquan
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mQuanincost)
                mStcutmain = mySqldr("Stcut")
            End If
            mySqldr.Close()
            CheckQuanInStock(mQuanincost)


            ' mChkLoop is raised before CalcCost runs, unlike the cell writes above.
            mChkLoop = True
            CalcCost(mStItem, mStcutmain, mCostType, "")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try

    End Sub

    Private Sub SetTempBarcode()
        Select Case myDatabasetype
            'Connect To Databases
            Case Is = 0 'Access
                myConn = New OleDbConnection
            Case Is = 1 'Sqlserver
                myConn = New SqlConnection
            Case Is = 2 'MySql
                myConn = New MySqlConnection
        End Select

        Dim mSqlstr As String = ""
        myDsBarcode = New DataSet
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Stdcost, Locationmain, Stcode and Stitem are each selected under several aliases, so
            ' the table gains Quan, Stquan, Locationsrc, Locationdes, Productmoney, SN, Item and
            ' Refstcarditem columns; Quan, Stquan and Item are also used on the grid in this
            ' class.
            mSqlstr = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationsrc,Locationmain As Locationdes,"
            mSqlstr = mSqlstr & " Stdcost As Productmoney,Stcode As SN,Stitem As Item,Stitem As Refstcarditem "
            mSqlstr = mSqlstr & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "

            Select Case myDatabasetype
                'Connect To Databases
                Case Is = 0 'Access
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case Is = 1 'Sqlserver
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case Is = 2 'MySql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select


            myDsBarcode = New DataSet
            ' Fill creates the View_stcode table with the select's columns even when no row has
            ' the fixed Stcode, so a successful run leaves that table in myDsBarcode.
            myAdapter.Fill(myDsBarcode, "View_stcode")


            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub
    Private Sub SetTempBlank()
        mChkLoop = False
        Select Case myDatabasetype
            'Connect To Databases
            Case Is = 0 'Access
                myConn = New OleDbConnection
            Case Is = 1 'Sqlserver
                myConn = New SqlConnection
            Case Is = 2 'MySql
                myConn = New MySqlConnection
        End Select

        Dim mSqlstr As String = ""
        Dim mDtbarcode As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' As in SetTempBarcode, the fixed Docno filter gives Transferdetail's columns to the
            ' filled table.
            mSqlstr = "Select * From Transferdetail Where Docno='XXXXBLANKXXXX' "

            Select Case myDatabasetype
                'Connect To Databases
                Case Is = 0 'Access
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case Is = 1 'Sqlserver
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case Is = 2 'MySql
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select


            mDtbarcode = New DataSet
            myAdapter.Fill(mDtbarcode, "Transferdetail")

            ' Binding replaces whatever the grid held before, while mChkLoop is still cleared from
            ' the start of the method; Finally raises it again even if the query fails.
            GridControl.DataSource = mDtbarcode.Tables("Transferdetail")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

End Class
