' Lets the receiving form add a payment for the current document, check a supplier's credit limit,
' and fill the item grid from a barcode-reading dialog. ChkCreditAp and SetTempBarcode each open a
' fresh connection on the shared myConn field, choosing the provider from myDatabasetype, and
' close it when done. AddSqlParam registers values on the shared myCmd, so a query's parameters
' must be added in the order they appear in its SQL. BtnBarcode_Click sends the grid's current
' items into a temporary table built by SetTempBarcode, shows the barcode dialog, and then
' rebuilds the grid from the rows of that table.
Imports MySql.Data.MySqlClient
Imports System
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

#Region "AP Action"
    Private Sub BtnAddMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Continues only when the first entry of ComboBuytype is selected and a non-zero remaining
        ' total is left to pay.
        If ComboBuytype.SelectedIndex <> 0 Then Exit Sub
        If TxtTotalremain.Value = 0 Then Exit Sub

        ' Hands the document number, this form's name, the date and the remaining total to the
        ' payment dialog, which is shown modally, with Add or Edit mode taken from ChkMode on this
        ' form's caption.
        Dim mTmpF3 As Frm_cashmoney = New Frm_cashmoney()
        mTmpF3.TxtDocno.Text = TxtDocno.Text
        mTmpF3.TxtForname.Text = Me.Name
        mTmpF3.TxtDays.DateTime = TxtDays.DateTime
        mTmpF3.TxtTotalremain.Value = TxtTotalremain.Value

        If ChkMode(Me.Text) = "A" Then
            mTmpF3.LbMode.Text = "Add"
        Else
            mTmpF3.LbMode.Text = "Edit"
        End If
        mTmpF3.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Returns True when the supplier in TxtApcode has no limit (Apcreditmoney is 0 or no row
    ''' exists) or when the outstanding credit plus this document's remaining total stays within the
    ''' limit. If an exception is caught, no value is assigned, so the function returns False.
    ''' </summary>
    Public Function ChkCreditAp() As Boolean
        ' Provider 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves the previous
        ' connection and command objects in place.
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
        Dim mLimitMoney As Decimal
        Dim mTotalRemains As Decimal
        Dim mSqlstr As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Parameters build up on the shared command, so they are cleared before each query
            ' adds its own.
            myCmd.Parameters.Clear()
            mSqlstr = "Select * From Apcode Where Apcode=" & AddSqlParam("Apcode", TxtApcode.Text) & " "
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = mSqlstr
            myCmd.Connection = myConn
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            mLimitMoney = 0
            If mySqldr.HasRows = True Then
                mLimitMoney = mySqldr.Item("Apcreditmoney")
            End If
            mySqldr.Close()

            ' A limit of zero means no limit is enforced, so the second query is skipped.
            If mLimitMoney = 0 Then
                myConn.Close()
                Return True
            End If

            myCmd.Parameters.Clear()
            mSqlstr = "Select Sum(Totalcredit) As Totalremains From Apcard Where Apcode=" & AddSqlParam("Apcode", TxtApcode.Text) & " And Status='X' "
            ' Rows whose Refdoc is this document are left out, so when an existing document is
            ' edited its own credit is not counted twice alongside TxtTotalremain.
            mSqlstr = mSqlstr & " And Refdoc<>" & AddSqlParam("Refdoc", TxtDocno.Text) & " "
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = mSqlstr
            myCmd.Connection = myConn
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            mTotalRemains = 0
            If mySqldr.HasRows = True Then
                ' Sum returns NULL when no rows match, which is treated as zero outstanding.
                If Not IsDBNull(mySqldr.Item("Totalremains")) Then mTotalRemains = mySqldr.Item("Totalremains")
            End If
            mySqldr.Close()

            myConn.Close()

            ' With a limit of 10000 and 7000 outstanding, a document total of 3000 gives exactly
            ' 10000 and passes, while 3001 fails.
            If mTotalRemains + TxtTotalremain.Value > mLimitMoney Then
                ChkCreditAp = False
            Else
                ChkCreditAp = True
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds a named parameter to myCmd and returns the placeholder to put into the SQL text. OleDb
    ''' binds by position, so with it the returned "?" must appear in the SQL in the same order the
    ''' parameters were added.
    ''' </summary>
    Private Function AddSqlParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mPrm As Object = myCmd.CreateParameter()
        mPrm.ParameterName = "@" & mName
        mPrm.Value = mValue
        myCmd.Parameters.Add(mPrm)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function
#End Region

#Region "Barcode Action"
    Private Sub BtnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBarcode.Click

        Try
            Dim mFlageAdd As Boolean = False
            ' Moves the focused row through the grid because values are read with
            ' GetFocusedRowCellValue; the loop only sets a flag if any row holds an item code.
            GridView.MoveFirst()
            For I As Integer = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mFlageAdd = True
                    Exit For
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            Dim mTmpf52 As Frm_barcoderead = New Frm_barcoderead
            If myFormSize = "ORG" Then
                mTmpf52.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                mTmpf52.StartPosition = FormStartPosition.CenterScreen
            End If

            ' With an empty grid the dialog starts fresh and may clear everything. With existing
            ' items the clear button is hidden, and those items are copied in so the dialog begins
            ' from them.
            If mFlageAdd = False Then
                SetTempBlank()
                SetTempSN()
                myFormParameterStrA = "Y"
                mTmpf52.BtnClearAll.Visible = True
            Else
                myFormParameterStrA = "N"
                mTmpf52.BtnClearAll.Visible = False
                SetTempBarcode()
                GridView.MoveFirst()
                For I As Integer = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                        Dim mNewRow As DataRow
                        mNewRow = myDsBarcode.Tables("View_stcode").NewRow()
                        mNewRow.Item("Stcode") = GridView.GetFocusedRowCellValue("Stcode")
                        mNewRow.Item("Stdes") = GridView.GetFocusedRowCellValue("Stdes")
                        mNewRow.Item("Stgroupcode") = GridView.GetFocusedRowCellValue("Stgroupcode")
                        mNewRow.Item("Stitem") = GridView.GetFocusedRowCellValue("Stitem")
                        mNewRow.Item("Usecount") = GridView.GetFocusedRowCellValue("Usecount")
                        mNewRow.Item("Stcut") = GridView.GetFocusedRowCellValue("Stcut")
                        ' A non-empty myLocationcode replaces each row's own location.
                        If Trim(myLocationcode).Length = 0 Then
                            mNewRow.Item("Locationcode") = GridView.GetFocusedRowCellValue("Locationcode")
                        Else
                            mNewRow.Item("Locationcode") = myLocationcode
                        End If
                        mNewRow.Item("Cuttype") = GridView.GetFocusedRowCellValue("Cuttype")
                        mNewRow.Item("Costtype") = GridView.GetFocusedRowCellValue("Costtype")
                        mNewRow.Item("Stminus") = GridView.GetFocusedRowCellValue("Stminus")
                        mNewRow.Item("SNtype") = GridView.GetFocusedRowCellValue("SNtype")
                        mNewRow.Item("Quan") = GridView.GetFocusedRowCellValue("Quan")
                        mNewRow.Item("Stquan") = GridView.GetFocusedRowCellValue("Stquan")
                        ' The grid's Cost column is carried as Productmoney, which the rebuild
                        ' below uses to restore the price.
                        mNewRow.Item("Productmoney") = GridView.GetFocusedRowCellValue("Cost")
                        mNewRow.Item("Vatcalc") = GridView.GetFocusedRowCellValue("Vatcalc")
                        myDsBarcode.Tables("View_stcode").Rows.Add(mNewRow)
                    End If
                    GridView.MoveNext()
                Next
                ' Binding the table lets the dialog edit the same rows that are read back after it
                ' closes.
                mTmpf52.GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            End If
            mTmpf52.ShowDialog(Me)

            ' If the dialog leaves no rows in the table, nothing is rebuilt.
            If myDsBarcode.Tables("View_stcode").Rows.Count = 0 Then
                GridView.MoveFirst()
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' mChkLoop stays False while rows are written and is set back to True in Finally on
            ' every path.
            mChkLoop = False
            SetTempBlank()

            Dim mCount As Integer = 0
            Dim mStcode As String = ""
            Dim mQuan As Decimal = 0
            Dim mProductMoney As Decimal = 0
            Dim mStbarcode As String = ""

            For I As Integer = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                mChkLoop = False
                mCount = mCount + 1
                mStcode = myDsBarcode.Tables("View_stcode").Rows(I).Item("Stcode")
                mQuan = myDsBarcode.Tables("View_stcode").Rows(I).Item("Quan")
                mProductMoney = myDsBarcode.Tables("View_stcode").Rows(I).Item("Productmoney")
                mStbarcode = myDsBarcode.Tables("View_stcode").Rows(I).Item("Stbarcode").ToString()

                ' Each row starts with default values; ShowStcode then fills in the item details
                ' from the code and quantity.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mCount)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mStcode)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Buyacc"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")

                ' When a barcode was recorded and no price was carried over, the item is looked up
                ' by its barcode instead of its code.
                If Trim(mStbarcode).Length > 0 Then
                    If mProductMoney = 0 Then
                        mStcode = mStbarcode
                    End If
                End If

                mChkLoop = False
                ShowStcode(mStcode, mQuan)
                ' A price carried over from the dialog is written back and totals recalculated,
                ' unless the code begins with the two characters in myDigitalscale; in that case
                ' the cost set by ShowStcode is kept.
                If Mid(mStcode, 1, 2) <> myDigitalscale Then
                    If mProductMoney > 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), mProductMoney)
                        CalcAmount()
                        CalcTax()
                    End If
                End If
            Next I
            ' With a single row, a new row is added and at once deleted so focus leaves that row
            ' before the totals are recalculated.
            If GridView.RowCount = 1 Then
                GridView.AddNewRow()
                GridView.DeleteRow(GridView.FocusedRowHandle)
                CalcAmount()
                CalcTax()
            End If
            GridView.MoveFirst()
            mChkLoop = False
            CalcAmount()
            CalcTax()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Restores the flag and the cursor and closes the connection even if the rebuild fails
            ' partway through.
            mChkLoop = True
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds an empty View_stcode table in myDsBarcode that has the item view's columns plus Quan,
    ''' Stquan, Locationcode and Productmoney, for use as the barcode dialog's data source.
    ''' </summary>
    Private Sub SetTempBarcode()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mCreateTable As String = ""

        ' The aliases copy the types of Stdcost and Locationmain, and the filter on a placeholder
        ' code is meant to match no item, so Fill returns only the column layout.
        mCreateTable = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan, Locationmain As Locationcode,Stdcost As Productmoney "
        mCreateTable = mCreateTable & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        myDsBarcode = New DataSet
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mCreateTable, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mCreateTable, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mCreateTable, myConn)
            End Select
            myDsBarcode = New DataSet
            myAdapter.Fill(myDsBarcode, "View_stcode")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
