' Looks up a stock item by its code or barcode in View_stcode and copies its fields into the
' grid's focused row. It then fills in cost, amount and tax through CalcCost, CalcAmountCost and
' CalcTax. It works through the form-level fields myConn, myCmd and mySqldr, which it shares with
' those helpers. After the row is filled, CheckDup looks for the same code elsewhere in the grid,
' and the user may choose to blank the row. mChkLoop signals whether the method ran to its normal
' end.
Imports System.Data.SqlClient
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim Strb As String = "", Lo_Cost As String = "", Lo_Costtype As String = ""
        Dim Lo_Cut As Decimal
        ' Stays False if an exception occurs or the user clears a duplicate row. It becomes True
        ' otherwise, including when no item matches.
        mChkLoop = False

        '---------------- Start Connection ------------------------'
        Select Case myDatabasetype
            ' Values 0, 1 and 2 pick OleDb, SqlClient or MySQL objects. Any other value leaves the
            ' old connection and command in place.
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
        ' Replaces the connection just created with a fresh one of the same provider. The command
        ' from the block above is kept.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim Lo_Param1 As String = "@Seek1", Lo_Param2 As String = "@Seek2"
            ' OleDb binds "?" placeholders by position and ignores the names added below, so the
            ' two parameters must stay in this order. SqlClient and MySQL match them by the names
            ' @Seek1 and @Seek2.
            If myDatabasetype = 0 Then Lo_Param1 = "?" : Lo_Param2 = "?"
            Strb = "Select * From View_stcode where Stcode =" & Lo_Param1 & " Or Stbarcode = " & Lo_Param2
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Strb
                .Connection = myConn
                ' A Nothing SeekCode becomes an empty string, so the parameter always has a value.
                ' Both parameters get the same value because the search matches either Stcode or
                ' Stbarcode.
                .Parameters.AddWithValue("@Seek1", If(SeekCode, ""))
                .Parameters.AddWithValue("@Seek2", If(SeekCode, ""))
                mySqldr = .ExecuteReader
            End With
            ' The result of Read is not checked; HasRows decides below. Only the first returned
            ' row is used.
            mySqldr.Read()

            Lo_Cost = "" : Lo_Costtype = ""
            If mySqldr.HasRows = True Then
                ' Lo_Cost holds the item's Stcode. It is used later for CalcCost and CheckDup
                ' after the reader is closed.
                Lo_Cost = mySqldr.Item("Stcode")

                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), mySqldr.Item("Stcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), mySqldr.Item("Stdes"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), mySqldr.Item("Stgroupcode"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                ' When SNtype is "Y" the location is left blank. Otherwise a non-blank
                ' myLocationcode wins over the view's Locationmain. For example, a myLocationcode
                ' of "  " trims to length 0, so Locationmain is used.
                If mySqldr.Item("SNtype") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                Else
                    If Trim(myLocationcode).Length = 0 Then
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), mySqldr.Item("Locationmain"))
                    Else
                        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), myLocationcode)
                    End If
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), mySqldr.Item("Cuttype"))
                Lo_Costtype = mySqldr.Item("Costtype")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), Lo_Costtype)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), mySqldr.Item("Stminus"))
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), mySqldr.Item("SNtype"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), mySqldr.Item("Vatcalc"))
                If mySqldr.Item("SNtype") = "Y" Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "Y")
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                End If
                ' A new line starts at quantity 1 before the cost and tax calculations run.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 1.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 1.0)

                Lo_Cut = 0
                ' Stcut is copied into a Decimal while the reader is still open, because its
                ' values cannot be read after Close.
                Lo_Cut = mySqldr.Item("Stcut")
                mySqldr.Close()
                ' CalcCost puts its own connection in myConn, so this one is closed first.
                myConn.Close()
                CalcCost(Lo_Cost, Lo_Cut, Lo_Costtype)
                CalcAmountCost()
                CalcTax()

                ' The Stcode read from the row is passed here, not SeekCode. The check runs only
                ' after the row has been filled and costed.
                If CheckDup(Lo_Cost, "Stcode", GridView) = True Then
                    ' Answering Yes resets every filled column to defaults: text blank, numbers
                    ' 0.0, and flag columns set to "Y" or "1". It then exits before mChkLoop is
                    ' set. Answering No keeps the duplicate row as filled.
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
                        GridView.SetFocusedRowCellValue(GridView.Columns("Vatcalc"), "Y")
                        Exit Sub
                    End If
                End If
            End If
            ' When no row matched, the reader and connection are closed here. When a row was found
            ' they were already closed before costing.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' The warning is mErrorMsg followed by the exception text. mChkLoop remains False, and
            ' the reader is not closed on this path.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
End Class
