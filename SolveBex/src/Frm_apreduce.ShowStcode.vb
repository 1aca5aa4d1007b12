' Looks up a stock item by code or barcode and copies its fields into the focused row of the
' form's grid, then runs the form's cost, amount and tax calculations on that row. The provider
' follows myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The shared reader mySqldr
' carries the lookup result. mChkLoop is cleared on entry and set True only when the lookup ends
' without error and without the user discarding a duplicate line. A small helper rounds a decimal
' to two places through a formatted string.
Imports DevExpress.XtraGrid.Columns.GridColumn
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SeekCode is matched against both Stcode and Stbarcode, and Nothing is sent as an empty
    ''' string.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim mSql As String = ""
        '*****แก้ไขgen
        mChkLoop = False
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        '*****
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlClient.SqlConnection
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim mySqldrOle As OleDb.OleDbDataReader
        Dim mySqldrSql As SqlClient.SqlDataReader
        Dim mySqldrMysql As MySql.Data.MySqlClient.MySqlDataReader
        Dim myStcode, myCosttype As String
        Dim myCut As Decimal

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds ? placeholders by position, so the two parameters below must stay in
            ' Stcode, Stbarcode order; the other providers bind by the @ names.
            If myDatabasetype = 0 Then
                mSql = "Select * From View_stcode where Stcode = ? Or Stbarcode = ?"
            Else
                mSql = "Select * From View_stcode where Stcode = @Stcode Or Stbarcode = @Stbarcode"
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Stcode", If(SeekCode, ""))
                .Parameters.AddWithValue("@Stbarcode", If(SeekCode, ""))

                '*****
                mySqldr = .ExecuteReader
                '*****
            End With

            ' Only the first returned row is read, so if one item matches by code and another by
            ' barcode, whichever the view returns first fills the line.
            mySqldr.Read()

            myStcode = ""
            myCosttype = ""

            ' With no match the focused row is left untouched, and the method just closes and sets
            ' mChkLoop True.
            If mySqldr.HasRows = True Then '//////////////////////////////////////////////

                myStcode = mySqldr.Item("Stcode")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))

                '*****
                If mySqldr.Item("SNtype") = "Y" Then
                    ' Serial-numbered items (SNtype Y) get no location. Other items take
                    ' myLocationcode when it is non-blank, else the item's own Locationmain.
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                Else
                    If Trim(myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                    End If
                End If
                '*****

                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                myCosttype = mySqldr.Item("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), myCosttype)

                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mySqldr.Item("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))

                '*****
                If mySqldr.Item("SNtype") = "Y" Then
                    ' SNshow mirrors SNtype: it is "Y" for Y and blank for anything else.
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                End If
                '*****

                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
                ' A freshly picked item starts with both Quan and Stquan at 1.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 1.0)

                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr.Item("Vatcalc"))

                ' Stcut and Costtype are held in locals so the reader can be closed before
                ' CalcCost, CalcAmount and CalcTax run in that order.
                myCut = 0

                '*******CutCode
                myCut = mySqldr.Item("Stcut")
                '*******

                mySqldr.Close()
                '*****
                CalcCost(myStcode, myCut, myCosttype)      '*********
                CalcAmount()
                CalcTax()
                '*****

                If CheckDup(myStcode, "Stcode", GridView) = True Then
                    ' If the code already exists in the grid and the user answers Yes, the line is
                    ' reset to blank defaults: Cuttype Y, Costtype 1, Stminus Y, SNtype 1 and zero
                    ' quantities and money. The method then exits with mChkLoop still False.
                    ' Answering No keeps the duplicate line as filled.
                    If MessageBox.Show(mDupMsg2, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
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
                        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
                        ' The reader was closed before the calculations, so only the connection
                        ' needs closing on this exit.
                        myConn.Close()
                        Exit Sub
                    End If
                End If

            End If

            ' This is reached both with and without a match; on the match path the reader was
            ' already closed above.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True

        Catch ex As Exception
            ' The exception text is appended to mErrorMsg. mChkLoop remains False, and any cells
            ' set before the failure keep their values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rounds to two decimals by formatting and converting the string back to Decimal, e.g.
    ''' 1234.567 becomes "1,234.57" and then 1234.57. With no As clause, the function returns an
    ''' Object.
    ''' </summary>
    Function ConV2Unit(ByVal mNumbercon As Decimal)
        Try
            Dim TemQuan As Decimal = 0
            TemQuan = Format(mNumbercon, "#,###,###,###.##")
            Return TemQuan
        Catch ex As Exception
            ' Zero formats to an empty string, whose conversion fails and lands here, so 0 still
            ' comes back as zero, but as a Double 0.0.
            Return 0.0
        End Try
    End Function

End Class
