' Looks up one stock item by code or barcode in View_stcode, using whichever of three database
' providers is configured, and copies its fields into the focused row of GridViewStcode. It then
' prices the row through CalcCost and CalcSumCost. If CheckDup finds the code already in GridView
' and the user answers Yes, the row is reset to blank defaults instead. The shared myConn, myCmd
' and mySqldr objects are rebuilt or reused on each call. ConV2Unit rounds a number by passing it
' through a display format.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    Private Sub ShowStcodeDetail(ByVal SeekCode As String)
        Dim mSQLCmd As String = ""
        ' Stays False while the lookup writes the row, and is set back to True on every way out.
        mChkLoop = False

        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server client, 2 is MySQL.
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                ' Closing first lets a connection left open by an earlier call be reused without
                ' Open throwing.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mParam1 As String = "@SeekCode1"
            Dim mParam2 As String = "@SeekCode2"
            ' OleDb binds positional "?" markers in the order parameters are added, so the names
            ' given below are ignored there.
            If myDatabasetype = 0 Then
                mParam1 = "?"
                mParam2 = "?"
            End If
            ' The same SeekCode is bound twice, so a single input matches either the item code or
            ' the barcode.
            mSQLCmd = "Select * From View_stcode where Stcode =" & mParam1 & " Or Stbarcode = " & mParam2
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQLCmd
                .Connection = myConn
                .Parameters.AddWithValue("@SeekCode1", SeekCode)
                .Parameters.AddWithValue("@SeekCode2", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Only the first returned row is used; if the input matches one item's code and
            ' another's barcode, the reader's order decides which one fills the row.
            mySqldr.Read()
            Dim mStcode As String = ""
            Dim strCost As String = ""
            If mySqldr.HasRows = True Then
                ' CStr on a DBNull value raises InvalidCastException, which sends control to the
                ' Catch block with the row only partly filled.
                mStcode = CStr(mySqldr.Item("Stcode"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                strCost = CStr(mySqldr.Item("Costtype"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Costtype"), strCost)
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stminus"), mySqldr.Item("Stminus"))
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("SNtype"), mySqldr.Item("SNtype"))
                ' A newly found item starts with quantity 1.
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Quan"), 1.0)
                GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stquan"), 1.0)
                Dim mstcu As Decimal = 0
                ' Stcut is converted implicitly to Decimal before being passed to CalcCost.
                mstcu = mySqldr.Item("Stcut")
                ' The reader is closed before the cost helpers run.
                mySqldr.Close()
                CalcCost(mStcode, mstcu, strCost)
                CalcSumCost()
                ' The raw SeekCode, which may be a barcode, is compared against the Stcode column
                ' of GridView.
                If CheckDup(SeekCode, "Stcode", GridView) = True Then
                    If MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' Yes resets the row to its defaults and leaves.
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcode"), "")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stdes"), "")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stgroupcode"), "")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stitem"), 0.0)
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Usecount"), "")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stcut"), 0.0)
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Locationcode"), "")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cuttype"), "Y")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Costtype"), "1")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stminus"), "Y")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("SNtype"), "1")
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Quan"), 0.0)
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Stquan"), 0.0)
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Cost"), 0.0)
                        GridViewStcode.SetFocusedRowCellValue(GridViewStcode.Columns("Sumcost"), 0.0)
                        ' The reader is already closed here, so only the connection needs closing
                        ' before the early exit.
                        myConn.Close()
                        mChkLoop = True
                        Exit Sub
                    End If
                End If
            End If
            ' Also reached when no row matched, leaving the grid row untouched.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' The flag is reset before the message box, so it is already True while the error
            ' dialog is showing.
            mChkLoop = True
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Has no As clause, so it returns Object. Format gives a string with group separators and up
    ''' to two decimals, which is converted back to Decimal; for example, 1234.567 becomes
    ''' "1,234.57" and then 1234.57 under a culture that uses a comma group separator.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal)
        Dim mValue As Decimal = 0
        mValue = Format(mNumbercon, "#,###,###,##0.##")
        Return mValue
    End Function

End Class
