' Saves stock-count corrections from the grid as Stcard movement rows and handles the grid's
' editing events. AddData checks the grid and asks for confirmation. It then opens a connection of
' the configured database type and starts a single transaction. Inside it, AddData reads the
' highest Stcarditem under a lock and inserts one numbered row per grid line whose Updatestock
' differs from Remain. StcardMarker and AddStcardValue both work on the shared myCmd, so markers
' in the SQL and parameters must be produced in the same order. Cell-change handlers recalculate
' amounts or look up codes while the flag mChkLoop allows it.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_updatestock
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes nothing unless mCanadd permits adding, every grid row has a Stcode and the user
    ''' answers Yes. All inserts share one transaction, so a failure on any row rolls back the whole
    ''' save.
    ''' </summary>
    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        Dim RwSelect As Integer = 0
        ' Cell reads here use the focused row, so the grid is walked with MoveFirst/MoveNext
        ' instead of an index. The counter resets and the loop stops at the first row with a code,
        ' so RwSelect stays above zero only when every row lacks a Stcode.
        GridView.MoveFirst()
        For FRow As Integer = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                RwSelect = RwSelect + 1
            Else
                RwSelect = 0
                Exit For
            End If

            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        If RwSelect > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' An empty grid skips the loop above and leaves RwSelect at 0, so it needs its own check.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' myDatabasetype 0, 1 and 2 pick OleDb, SQL Server and MySQL objects. The later lock
        ' clause and parameter markers depend on the same value.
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
        Dim strSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The max read and every insert run inside this transaction, so the numbers handed out
            ' stay consistent with the rows written.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim MaxStcarditem As Integer = 0
            strSql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            ' The maximum is read under a lock held until commit, so another save waits for it.
            If myDatabasetype = 1 Then strSql = strSql & "With (Updlock, Holdlock) "
            ' MySQL gets the row lock through a trailing For Update clause. OleDb (type 0) adds no
            ' lock clause.
            If myDatabasetype = 2 Then strSql = strSql & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader()
            End With
            ' Max returns one row even on an empty table, but with NULL. In that case
            ' MaxStcarditem stays 0 and the first inserted item becomes 1.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                    MaxStcarditem = CType(mySqldr.Item("MaxStcarditem"), Integer)
                End If
            End If
            mySqldr.Close()
            ' Sumcost holds the quantity difference and Cost holds the total value of that
            ' difference, despite the names.
            Dim Sumcost, Cost As Decimal

            sumcost = 0.0
            cost = 0.0
            ' Focus was left on the first row by validation. It is reset here because the loop
            ' moves focus row by row again.
            GridView.MoveFirst()
            For FRow As Integer = 0 To GridView.RowCount - 1
                ' With CkUpdate checked, only rows with a positive Updatestock are adjusted. Blank
                ' or zero counts are then treated as not counted.
                If CkUpdate.Checked = True Then
                    If GridView.GetFocusedRowCellValue("Updatestock") > 0 Then


                        ' Rows where the count equals the remaining stock produce no Stcard entry
                        ' and use no item number.
                        If GridView.GetFocusedRowCellValue("Remain") <> GridView.GetFocusedRowCellValue("Updatestock") Then
                            ' Example: Remain 10, Updatestock 7, Cost 5 gives a difference of 3
                            ' and a total of 15.
                            sumcost = Math.Abs(GridView.GetFocusedRowCellValue("Updatestock") - GridView.GetFocusedRowCellValue("Remain"))
                            cost = CType((GridView.GetFocusedRowCellValue("Cost") * sumcost), Decimal)
                            ' Each inserted row takes the next number after the locked maximum,
                            ' for example 41, 42 and 43 after a max of 40.
                            MaxStcarditem = MaxStcarditem + 1

                            myCmd.Parameters.Clear()
                            strSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                            strSql = strSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                            ' For OleDb every marker is "?" and is matched by position. The
                            ' AddStcardValue calls below must therefore follow the same column
                            ' order as the markers.
                            strSql = strSql & " Values (" & StcardMarker("Stcarditem") & ","
                            strSql = strSql & StcardMarker("Stcode") & ","
                            strSql = strSql & StcardMarker("Locationcode") & ","
                            strSql = strSql & StcardMarker("Days") & ","
                            strSql = strSql & StcardMarker("Times") & ","
                            strSql = strSql & StcardMarker("Srcdoc") & ","
                            ' Refdoc, Inseries, SNstatus and Outseries are written as empty
                            ' literals, and Refstcarditem as 0. These columns have no parameter,
                            ' so they take no AddStcardValue call.
                            strSql = strSql & "''" & ","
                            strSql = strSql & StcardMarker("Part") & ","
                            strSql = strSql & "''" & ","
                            strSql = strSql & "''" & ","
                            strSql = strSql & StcardMarker("Instock") & "," & StcardMarker("Incost") & "," & StcardMarker("Insumcost") & ","
                            strSql = strSql & "''" & ","
                            strSql = strSql & "0" & ","
                            strSql = strSql & StcardMarker("Outstock") & "," & StcardMarker("Outcost") & "," & StcardMarker("Outsumcost") & ","
                            strSql = strSql & StcardMarker("Usercode") & ")"
                            AddStcardValue("Stcarditem", MaxStcarditem)
                            AddStcardValue("Stcode", "" & GridView.GetFocusedRowCellValue("Stcode"))
                            AddStcardValue("Locationcode", "" & GetLocationcodeCard())
                            AddStcardValue("Days", "" & CheckDate(myTransday))
                            AddStcardValue("Times", "" & Timenow())
                            AddStcardValue("Srcdoc", "" & Name)
                            AddStcardValue("Part", "" & ShowFormText(Text))
                            ' A count above Remain is booked as stock in. With Remain 7 and
                            ' Updatestock 10 at Cost 5, that gives Instock 3, Incost 5, Insumcost
                            ' 15, while the Out columns get zeros.
                            If GridView.GetFocusedRowCellValue("Remain") < GridView.GetFocusedRowCellValue("Updatestock") Then
                                AddStcardValue("Instock", sumcost)
                                AddStcardValue("Incost", GridView.GetFocusedRowCellValue("Cost"))
                                AddStcardValue("Insumcost", cost)
                            Else
                                AddStcardValue("Instock", 0D)
                                AddStcardValue("Incost", 0D)
                                AddStcardValue("Insumcost", 0D)
                            End If

                            ' A count below Remain is booked as stock out with the same three
                            ' values. Exactly one of the In or Out groups is non-zero per row.
                            If GridView.GetFocusedRowCellValue("Remain") > GridView.GetFocusedRowCellValue("Updatestock") Then
                                AddStcardValue("Outstock", sumcost)
                                AddStcardValue("Outcost", GridView.GetFocusedRowCellValue("Cost"))
                                AddStcardValue("Outsumcost", cost)
                            Else
                                AddStcardValue("Outstock", 0D)
                                AddStcardValue("Outcost", 0D)
                                AddStcardValue("Outsumcost", 0D)
                            End If
                            AddStcardValue("Usercode", "" & myUserCode)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        End If
                    End If
                Else
                    ' Same insert as the checked branch, but applied to every row. A row with
                    ' Updatestock 0 and Remain 4 is booked as 4 out.
                    If GridView.GetFocusedRowCellValue("Remain") <> GridView.GetFocusedRowCellValue("Updatestock") Then
                        sumcost = Math.Abs(GridView.GetFocusedRowCellValue("Updatestock") - GridView.GetFocusedRowCellValue("Remain"))
                        cost = CType((GridView.GetFocusedRowCellValue("Cost") * sumcost), Decimal)
                        MaxStcarditem = MaxStcarditem + 1

                        myCmd.Parameters.Clear()
                        strSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                        strSql = strSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                        strSql = strSql & " Values (" & StcardMarker("Stcarditem") & ","
                        strSql = strSql & StcardMarker("Stcode") & ","
                        strSql = strSql & StcardMarker("Locationcode") & ","
                        strSql = strSql & StcardMarker("Days") & ","
                        strSql = strSql & StcardMarker("Times") & ","
                        strSql = strSql & StcardMarker("Srcdoc") & ","
                        strSql = strSql & "''" & ","
                        strSql = strSql & StcardMarker("Part") & ","
                        strSql = strSql & "''" & ","
                        strSql = strSql & "''" & ","
                        strSql = strSql & StcardMarker("Instock") & "," & StcardMarker("Incost") & "," & StcardMarker("Insumcost") & ","
                        strSql = strSql & "''" & ","
                        strSql = strSql & "0" & ","
                        strSql = strSql & StcardMarker("Outstock") & "," & StcardMarker("Outcost") & "," & StcardMarker("Outsumcost") & ","
                        strSql = strSql & StcardMarker("Usercode") & ")"
                        AddStcardValue("Stcarditem", MaxStcarditem)
                        AddStcardValue("Stcode", "" & GridView.GetFocusedRowCellValue("Stcode"))
                        AddStcardValue("Locationcode", "" & GetLocationcodeCard())
                        AddStcardValue("Days", "" & CheckDate(myTransday))
                        AddStcardValue("Times", "" & Timenow())
                        AddStcardValue("Srcdoc", "" & Name)
                        AddStcardValue("Part", "" & ShowFormText(Text))
                        If GridView.GetFocusedRowCellValue("Remain") < GridView.GetFocusedRowCellValue("Updatestock") Then
                            AddStcardValue("Instock", sumcost)
                            AddStcardValue("Incost", GridView.GetFocusedRowCellValue("Cost"))
                            AddStcardValue("Insumcost", cost)
                        Else
                            AddStcardValue("Instock", 0D)
                            AddStcardValue("Incost", 0D)
                            AddStcardValue("Insumcost", 0D)
                        End If

                        If GridView.GetFocusedRowCellValue("Remain") > GridView.GetFocusedRowCellValue("Updatestock") Then
                            AddStcardValue("Outstock", sumcost)
                            AddStcardValue("Outcost", GridView.GetFocusedRowCellValue("Cost"))
                            AddStcardValue("Outsumcost", cost)
                        Else
                            AddStcardValue("Outstock", 0D)
                            AddStcardValue("Outcost", 0D)
                            AddStcardValue("Outsumcost", 0D)
                        End If
                        AddStcardValue("Usercode", "" & myUserCode)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If

                End If

                GridView.MoveNext()
            Next
            ' Commit happens only after every row has been inserted, so earlier rows are never
            ' kept without later ones.
            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then
                ClearText()
            End If
            ' Re-enables the cell-change handler after a successful save.
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback errors are swallowed so the original error message is the one the user
            ' sees.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs after success, failure and rollback alike, putting the form caption back into
            ' Add mode and closing the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Function StcardMarker(ByVal name As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' Parameters get an "@" name for every provider. For OleDb the names are not matched to the
    ''' positional markers, so call order carries the meaning.
    ''' </summary>
    Private Sub AddStcardValue(ByVal name As String, ByVal value As Object)
        Dim prm As IDbDataParameter = myCmd.CreateParameter()
        prm.ParameterName = "@" & name
        ' A Nothing value is sent as a database NULL rather than left unset.
        prm.Value = If(value Is Nothing, DBNull.Value, value)
        myCmd.Parameters.Add(prm)
    End Sub

    ''' <summary>
    ''' Skips all work while mChkLoop is False, so edits made with the flag off do not trigger
    ''' lookups or recalculation.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles GridView.CellValueChanged
        If mChkLoop = False Then Exit Sub
        If e.Column.Name = "Stcode" Then
            ' A Stcode of "-" is ignored. Any other code is passed to ShowStcode to fill the row.
            Dim strStcode As String = CType(e.Value, String)
            If Trim(strStcode) <> "-" Then ShowStcode(strStcode)
        End If
        If e.Column.Name = "Cost" Then
            CalcAmount()
        End If
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Recalculates the focused row. Sumcost is Cost times Quan, and Amount is that figure minus
    ''' Reduceitemmoney, both passed through ConV2Unit. Example: Quan 4, Cost 2.5 and
    ''' Reduceitemmoney 1 give Sumcost 10 and Amount 9.
    ''' </summary>
    Private Sub CalcAmount()
        Dim Quan As Decimal = 0.0
        Dim Cost As Decimal = 0.0
        Dim Reduceitemmoney As Decimal = 0.0
        Dim mAmount As Decimal = 0.0
        Try
            Quan = GridView.GetFocusedRowCellValue("Quan")
            Cost = GridView.GetFocusedRowCellValue("Cost")
            GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), ConV2Unit(Cost * Quan))
            ' A DBNull discount is treated as 0 instead of failing the conversion.
            If IsDBNull(GridView.GetFocusedRowCellValue("Reduceitemmoney")) = False Then
                Reduceitemmoney = CType(GridView.GetFocusedRowCellValue("Reduceitemmoney"), Decimal)
            End If
            mAmount = CType((Cost * Quan) - Reduceitemmoney, Decimal)
            GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), ConV2Unit(mAmount))
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' While the grid has focus, the form stops previewing keys so keystrokes reach the grid
    ''' editor. LostFocus turns the preview back on.
    ''' </summary>
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub


    ''' <summary>
    ''' Reloads remaining stock for the new location only when the focused row has a code, the group
    ''' filter is ALL and both range boxes are empty.
    ''' </summary>
    Private Sub ComboLocationSeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLocationSeek.SelectedIndexChanged
        If GridView.GetFocusedRowCellValue("Stcode") <> "" Then
            If ComboStgroupcode.Text = "ALL" Then
                If TxtStfirst.Text = "" And TxtStend.Text = "" Then
                    Findremain()
                End If
            End If
        End If
        Exit Sub
    End Sub

End Class
