' Saves changes to an existing promotion. EditData checks edit permission, the promotion code and
' the user's confirmation, and confirms the header row exists. Then, in one transaction, it
' updates the header, deletes all reduction lines for that code and reinserts one line per grid
' row that has a product code. AddSqlParam binds each value on the shared command and returns the
' placeholder that suits the selected database kind. After the writes, EdititemFHD keeps the
' lookup grid's description in step; AdditemFHD and DeleteitemFHD add or remove lookup rows, and
' all three skip the lookup grid when myFormSize is "ORG".
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Repository

Imports DevExpress.Utils
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    Private Function AddSqlParam(ByVal name As String, ByVal value As Object) As String
        Dim prm As Object = myCmd.CreateParameter()
        prm.ParameterName = "@" & name
        If value Is Nothing Then
            prm.Value = DBNull.Value
        Else
            prm.Value = value
        End If
        myCmd.Parameters.Add(prm)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & name
    End Function

    Private Sub EditData()
        ' The edit permission flag "N" blocks the whole save before any prompt.
        If mCanedit = "N" Then Exit Sub

        If Trim(TxtPromotioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' New provider objects are made for each save. A database type other than 0, 1 or 2 leaves
        ' myConn and myCmd unchanged.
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

        Dim sql As String = ""
        Dim i As Integer

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every statement below is attached to this transaction, so the header update, the
            ' line delete and the line inserts commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myCmd.Parameters.Clear()
            sql = "Select * From  Promotionhead "
            sql = sql & "Where Promotioncode=" & AddSqlParam("Promotioncode", TxtPromotioncode.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            ' Read is called once, and HasRows then tells whether the code matched. On this early
            ' exit the Finally block still runs and resets the caption.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            sql = "Update Promotionhead Set "
            sql = sql & "Promotiondes=" & AddSqlParam("Promotiondes", TxtPromotiondes.Text) & ","
            ' Index 0 stores 'Y'; any other index, including -1 for no selection, stores 'N'.
            ' Proformember below follows the same rule.
            If ComboPromotionexp.SelectedIndex() = 0 Then
                sql = sql & "Promotionexp='Y',"
            Else
                sql = sql & "Promotionexp='N',"
            End If
            If ComboProformember.SelectedIndex() = 0 Then
                sql = sql & "Proformember='Y',"
            Else
                sql = sql & "Proformember='N',"
            End If
            ' The dates go in as quoted text from CheckDate, not as bound parameters.
            sql = sql & "Probeginday='" & CheckDate(TxtProbeginday.DateTime) & "',"
            sql = sql & "Proendday='" & CheckDate(TxtProendday.DateTime) & "',"
            sql = sql & "Procondition1=" & AddSqlParam("Procondition1", TxtProcondition1.Text) & ","
            sql = sql & "Procondition2=" & AddSqlParam("Procondition2", TxtProcondition2.Text) & ","
            sql = sql & "Procondition3=" & AddSqlParam("Procondition3", TxtProcondition3.Text) & ","
            ' Indexes 0 to 3 map to R1 to R4. Any other index adds no Protype clause, so the
            ' stored value is kept.
            If ComboProtype.SelectedIndex() = 0 Then
                sql = sql & "Protype='R1',"
            ElseIf ComboProtype.SelectedIndex() = 1 Then
                sql = sql & "Protype='R2',"
            ElseIf ComboProtype.SelectedIndex() = 2 Then
                sql = sql & "Protype='R3',"
            ElseIf ComboProtype.SelectedIndex() = 3 Then
                sql = sql & "Protype='R4',"
            End If

            ' Comments is the last column in the Set list, so it has no trailing comma.
            sql = sql & "Comments=" & AddSqlParam("Comments", TxtComments.Text) & " "
            sql = sql & "Where Promotioncode=" & AddSqlParam("Promotioncode", TxtPromotioncode.Text) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            ' Lines are replaced as a whole: every existing line for this code is deleted, then
            ' the grid rows are inserted again.
            sql = "Delete From Proreduce "
            sql = sql & "Where Promotioncode=" & AddSqlParam("Promotioncode", TxtPromotioncode.Text)

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The loop moves the grid focus and reads the focused row; i only counts rows. Rows
            ' with a blank Procode are skipped and not written.
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1

                If Trim(GridView.GetFocusedRowCellValue("Procode")).Length > 0 Then

                    myCmd.Parameters.Clear()
                    sql = "Insert Into Proreduce(Promotioncode,Procode,Prodes,Procalc,Provalue,Proreduceby,Proreduce)"
                    sql = sql & "Values (" & AddSqlParam("Promotioncode", TxtPromotioncode.Text) & ","

                    ' Protype index 0 (R1) stores 'ALL' as Procode, whatever the grid holds.
                    If ComboProtype.SelectedIndex() = 0 Then
                        sql = sql & "'ALL',"
                    Else
                        sql = sql & AddSqlParam("Procode", GridView.GetFocusedRowCellValue("Procode")) & ","
                    End If
                    sql = sql & AddSqlParam("Prodes", GridView.GetFocusedRowCellValue("Prodes")) & ","
                    ' Only the first character of the Procalc and Proreduceby cell text is stored.
                    sql = sql & AddSqlParam("Procalc", Mid(GridView.GetFocusedRowCellValue("Procalc"), 1, 1)) & ","
                    sql = sql & AddSqlParam("Provalue", GridView.GetFocusedRowCellValue("Provalue")) & ","
                    sql = sql & AddSqlParam("Proreduceby", Mid(GridView.GetFocusedRowCellValue("Proreduceby"), 1, 1)) & ","
                    sql = sql & AddSqlParam("Proreduce", GridView.GetFocusedRowCellValue("Proreduce")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If

                GridView.MoveNext()
            Next

            GridView.MoveFirst()

            ' This runs before Commit, so the Rollback in Catch does not undo the lookup grid
            ' change.
            EdititemFHD()

            myTr.Commit()
            myConn.Close()
            ' ClearText and the reset of mChkrundoc happen only after a successful commit.
            If myClearText = "Y" Then
                ClearText()
            End If
            mChkrundoc = "N"


        Catch ex As Exception
            ' Any error from Rollback is ignored, so the message above is the only one the user
            ' sees.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try

        Finally
            ' Runs on every path, including the not-found exit. It sets the caption back to Add
            ' mode and closes the connection.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
#Region "DB_Writetable_Grid_FHD"

    ''' <summary>
    ''' Appends a lookup row with the current code and description. The second AddNewRow moves focus
    ''' off the filled row, and deleting the focused empty row leaves only the filled one.
    ''' </summary>
    Private Sub AdditemFHD()


        If myFormSize = "ORG" Then
            Exit Sub

        Else
            With GridViewSeekpromotioncode
                .AddNewRow()
                .SetFocusedRowCellValue(.Columns("Promotioncode"), TxtPromotioncode.Text)
                .SetFocusedRowCellValue(.Columns("Promotiondes"), TxtPromotiondes.Text)

                .AddNewRow()
                .DeleteRow(.FocusedRowHandle)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Updates the description on every lookup row whose code matches. If the grid is empty, it
    ''' adds one row the same way AdditemFHD does.
    ''' </summary>
    Private Sub EdititemFHD()

        Dim i As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        Else
            For i = 0 To GridViewSeekpromotioncode.RowCount - 1
                If GridViewSeekpromotioncode.GetRowCellValue(i, GridViewSeekpromotioncode.Columns("Promotioncode")) = TxtPromotioncode.Text Then
                    GridViewSeekpromotioncode.SetRowCellValue(i, GridViewSeekpromotioncode.Columns("Promotiondes"), TxtPromotiondes.Text)
                End If
            Next

            If GridViewSeekpromotioncode.RowCount = 0 Then
                With GridViewSeekpromotioncode
                    .AddNewRow()
                    .SetFocusedRowCellValue(.Columns("Promotioncode"), TxtPromotioncode.Text)
                    .SetFocusedRowCellValue(.Columns("Promotiondes"), TxtPromotiondes.Text)
                    .AddNewRow()
                    .DeleteRow(.FocusedRowHandle)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first matching row. Exit For also stops the loop before the deletion shifts
    ''' the row indexes.
    ''' </summary>
    Private Sub DeleteitemFHD()

        Dim i As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        Else
            For i = 0 To GridViewSeekpromotioncode.RowCount - 1
                If GridViewSeekpromotioncode.GetRowCellValue(i, GridViewSeekpromotioncode.Columns("Promotioncode")) = TxtPromotioncode.Text Then
                    GridViewSeekpromotioncode.DeleteRow(i)
                    Exit For
                End If
            Next
        End If
    End Sub


#End Region

#Region "Delete_Data"

    ''' <summary>
    ''' The delete toolbar button passes straight to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

#End Region
End Class
