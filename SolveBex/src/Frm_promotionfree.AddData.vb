' Saves a new free-item promotion in one ReadCommitted transaction. It opens a connection for the
' provider chosen by myDatabasetype and refuses a promotion code that already exists in
' Promotionhead. It can take the next running number from Docno, then inserts the header, one
' Profreehead row per grid row with a Procode, and one Profreedetail row per stock grid row.
' ParamText is how each value enters the SQL: it adds a parameter to the shared myCmd and returns
' its placeholder, so parameters are cleared before each statement and values must be appended in
' column order. Any exception rolls the transaction back, and the Finally block resets the caption
' and closes the connection.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    Private Sub AddData()
        Dim mySql As String
        Dim i As Integer


        ' When adding is disabled the method leaves before any prompt or database work.
        If mCanadd = "N" Then Exit Sub
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        'Adddata Process

        Select Case myDatabasetype
            ' Provider 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves myConn
            ' and myCmd as they already were.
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

        mySql = ""

        Try
            With myConn
                ' ADO.NET does not allow the connection string to change on an open connection, so
                ' any open one is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Every statement below is bound to myTr, so the Docno counter, the header and all
            ' grid rows commit or roll back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' add data to Promotionhead table
            myCmd.Parameters.Clear()
            mySql = "Select * From  Promotionhead Where Promotioncode=" & ParamText(TxtPromotioncode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            ' A returned row means the code is already taken; this exit commits nothing, and the
            ' Finally block still runs.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                mySqldr.Close()
                ' A running number is taken only when both myRunDoc and mChkrundoc are "Y";
                ' mChkrundoc is reset to "N" after a successful commit.
                If myRunDoc = "Y" Then
                    ' Update Docno
                    If mChkrundoc = "Y" Then
                        myCmd.Parameters.Clear()
                        mySql = "Select * From Docno Where BranchNo = " & ParamText(myBranchNo)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()

                        If mySqldr.HasRows = True Then
                            If myWorkBranch = "Y" Then
                                ' Builds the code from the branch's prefix and the next counter
                                ' value, for example prefix "PR", branch "01" and Procoderun 41
                                ' give "PR01-" followed by RunDigit(42); the typed code is
                                ' overwritten.
                                TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Procoderun") + 1)
                            Else
                                TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & RunDigit(mySqldr.Item("Procoderun") + 1)
                            End If

                            i = mySqldr.Item("Procoderun")
                            i = i + 1
                            mySqldr.Close()

                            myCmd.Parameters.Clear()
                            ' The condition on the old value works as an optimistic check: after
                            ' reading 41 it sets 42 only where Procoderun is still 41. If another
                            ' session has already moved the counter, no row changes and the throw
                            ' below leads to a rollback.
                            mySql = "Update Docno Set Procoderun=" & i & " Where BranchNo = " & ParamText(myBranchNo) & " And Procoderun=" & (i - 1)

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                If .ExecuteNonQuery() = 0 Then Throw New Exception(mDupMsg)
                            End With
                        End If
                        ' Also closes the reader when Docno had no row for the branch, since the
                        ' close inside the If is then skipped.
                        mySqldr.Close()

                    End If
                End If

                myCmd.Parameters.Clear()
                mySql = "Insert Into Promotionhead (Promotioncode,Promotiondes,Promotionexp,Proformember,Probeginday,Proendday,Procondition1,Procondition2,"
                mySql = mySql & "Procondition3,Protype,Comments,BranchNo) "
                mySql = mySql & "Values (" & ParamText(TxtPromotioncode.Text) & ","
                mySql = mySql & ParamText(TxtPromotiondes.Text) & ","
                ' Index 0 stores 'Y'; any other index, including -1 when nothing is selected,
                ' stores 'N'.
                If ComboPromotionexp.SelectedIndex = 0 Then
                    mySql = mySql & "'Y',"
                Else
                    mySql = mySql & "'N',"
                End If

                If ComboProformember.SelectedIndex = 0 Then
                    mySql = mySql & "'Y',"
                Else
                    mySql = mySql & "'N',"
                End If
                ' Dates go in as quoted literals from CheckDate, not as parameters.
                mySql = mySql & "'" & CheckDate(TxtProbeginday.DateTime) & "',"
                mySql = mySql & "'" & CheckDate(TxtProendday.DateTime) & "',"

                mySql = mySql & ParamText(TxtProcondition1.Text) & ","
                mySql = mySql & ParamText(TxtProcondition2.Text) & ","
                mySql = mySql & ParamText(TxtProcondition3.Text) & ","

                ' Indexes 0, 1 and 2 store the type codes F1, F2 and F3.
                If ComboProtype.SelectedIndex = 0 Then
                    mySql = mySql & "'F1',"
                ElseIf ComboProtype.SelectedIndex = 1 Then
                    mySql = mySql & "'F2',"
                ElseIf ComboProtype.SelectedIndex = 2 Then
                    mySql = mySql & "'F3',"
                End If


                mySql = mySql & ParamText(TxtComments.Text) & ","
                mySql = mySql & ParamText(myBranchNo) & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                ' add data to Profreehead
                With GridView
                    ' Rows are read through the focused row, so focus starts at the first row and
                    ' moves one row per pass; the pass count comes from RowCount.
                    .MoveFirst()
                    For i = 0 To GridView.RowCount - 1
                        ' Rows with a blank Procode are skipped.
                        If Trim(.GetFocusedRowCellValue("Procode")).Length > 0 Then
                            myCmd.Parameters.Clear()
                            mySql = "Insert Into Profreehead(Promotioncode,Procode,Prodes,Procalc,Provalue,Profreeby)"
                            mySql = mySql & "Values (" & ParamText(TxtPromotioncode.Text) & ","
                            ' For the first promotion type every free-head row stores 'ALL'
                            ' instead of the grid's Procode.
                            If ComboProtype.SelectedIndex = 0 Then
                                mySql = mySql & "'ALL',"
                            Else
                                mySql = mySql & ParamText(.GetFocusedRowCellValue("Procode") & "") & ","
                            End If
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Prodes") & "") & ","
                            ' Mid keeps only the first character of the cell text, and & "" turns
                            ' a missing value into an empty string.
                            mySql = mySql & ParamText(Mid(.GetFocusedRowCellValue("Procalc"), 1, 1) & "") & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Provalue")) & ","
                            mySql = mySql & ParamText(Mid(.GetFocusedRowCellValue("Profreeby"), 1, 1) & "") & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        .MoveNext()
                    Next

                    ' Focus is moved back to the first row so the grid is not left on the last
                    ' row.
                    .MoveFirst()
                End With

                ' add data to Profreedetail

                With GridViewStcode
                    .MoveFirst()
                    For i = 0 To GridViewStcode.RowCount - 1
                        ' Rows with a blank Stcode are skipped.
                        If Trim(.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                            myCmd.Parameters.Clear()
                            mySql = "Insert Into Profreedetail(Promotioncode,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                            mySql = mySql & " Costtype,Stminus,SNtype,Quan,Stquan,Cost,Sumcost)"
                            mySql = mySql & " Values (" & ParamText(TxtPromotioncode.Text) & ","
                            ' Item is the grid position, not a count of saved rows, so a blank row
                            ' leaves a gap: filled rows 1 and 3 are stored as Items 1 and 3.
                            mySql = mySql & "" & i + 1 & ","

                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Stcode") & "") & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Stdes") & "") & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Stgroupcode") & "") & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Stitem")) & ","

                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Usecount") & "") & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Stcut")) & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Locationcode") & "") & ","
                            mySql = mySql & ParamText(Mid(.GetFocusedRowCellValue("Cuttype"), 1, 1) & "") & ","

                            mySql = mySql & ParamText(Mid(.GetFocusedRowCellValue("Costtype"), 1, 1) & "") & ","
                            mySql = mySql & ParamText(Mid(.GetFocusedRowCellValue("Stminus"), 1, 1) & "") & ","
                            mySql = mySql & ParamText(Mid(.GetFocusedRowCellValue("SNtype"), 1, 1) & "") & ","

                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Quan")) & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Stquan")) & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Cost")) & ","
                            mySql = mySql & ParamText(.GetFocusedRowCellValue("Sumcost")) & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        .MoveNext()
                    Next
                    .MoveFirst()
                End With

                ' Commit happens only after every insert has succeeded.
                myTr.Commit()
                myConn.Close()
                ' The form is cleared only when myClearText is "Y".
                If myClearText = "Y" Then ClearText()
                mChkrundoc = "N"
                Exit Sub
            End If

        Catch ex As Exception
            ' The message carries the exception text, including mDupMsg when the counter update
            ' found no row.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Any failure of the rollback itself is ignored so that the error path still
                ' finishes.
                myTr.Rollback()
            Catch ex2 As Exception
            End Try
            Exit Sub
        Finally
            ' Finally also runs on the Exit Sub paths above, so the caption is reset and the
            ' connection closed on every way out.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds value to myCmd as a new parameter and returns the text to place in the SQL at that
    ''' point; Nothing is stored as DBNull.
    ''' </summary>
    Private Function ParamText(ByVal value As Object) As String
        Dim prm As IDbDataParameter = myCmd.CreateParameter()
        ' Names follow the current parameter count, so the first call after Parameters.Clear gives
        ' @p0 and the next gives @p1.
        Dim name As String = "@p" & myCmd.Parameters.Count
        prm.ParameterName = name
        If value Is Nothing Then
            prm.Value = DBNull.Value
        Else
            prm.Value = value
        End If
        myCmd.Parameters.Add(prm)
        ' OleDb parameters are positional "?" markers, so for provider 0 only the order of
        ' ParamText calls links values to columns.
        If myDatabasetype = 0 Then Return "?"
        Return name
    End Function

End Class
