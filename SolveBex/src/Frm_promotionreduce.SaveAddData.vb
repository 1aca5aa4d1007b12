' Saves a new promotion header and its reduction lines inside one database transaction, and
' prepares an empty promotion-code lookup grid, on any of three database providers. SaveData sends
' the save to AddData or EditData based on the form's mode. AddData rejects an existing code, can
' draw the next code from the Docno counter, and inserts the Promotionhead row and then one
' Proreduce row per grid row with a code. AddParam works against the shared myCmd, so each
' command's parameters must be cleared, added and run in step. Any failure rolls back every write
' made in that attempt.
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queries Promotionhead for a code literal so that, unless a row carries that code, the lookup
    ''' grid receives an empty table that still has every Promotionhead column.
    ''' </summary>
    Private Sub SetTempSeek()
        ' myDatabasetype selects the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL; the
        ' same switch appears before each database call in this class.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Dim mDs As DataSet
        Dim mSqlstr As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSqlstr = "Select * from Promotionhead Where Promotioncode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSqlstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSqlstr, myConn)
            End Select

            mDs = New DataSet
            myAdapter.Fill(mDs, "Promotionhead")

            GridControlSeekpromotioncode.DataSource = mDs.Tables("Promotionhead")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Only when both the add and the edit permission are "N" does the save do nothing; AddData
        ' checks the add permission again itself.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal mValue As Object) As String
        Return Convert.ToString(mValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Adds a provider-specific parameter to myCmd and returns the placeholder to put in the SQL
    ''' text; myCmd must already be the current provider's command, and a Nothing value is stored as
    ''' DBNull.
    ''' </summary>
    Private Function AddParam(ByVal mName As String, ByVal mValue As Object) As String
        Dim mParam As IDbDataParameter = myCmd.CreateParameter()
        mParam.ParameterName = "@" & mName
        mParam.Value = If(mValue Is Nothing, DBNull.Value, mValue)
        myCmd.Parameters.Add(mParam)
        ' OleDb binds parameters by position, not by name, so for provider 0 the order of AddParam
        ' calls must match the order of the "?" marks in the statement.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    Private Sub AddData()
        If mCanadd = "N" Then Exit Sub
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim mSqlstr As String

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
        mSqlstr = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' All following commands run under this transaction, so the Docno counter update and
            ' both inserts are kept or undone together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myCmd.Parameters.Clear()
            mSqlstr = "Select * From  Promotionhead Where Promotioncode=" & AddParam("Promotioncode", TxtPromotioncode.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            ' HasRows reports whether the query returned any row at all, so a code already stored
            ' in Promotionhead stops the add before anything is written.
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            If myRunDoc = "Y" Then
                ' A new code is drawn only when document numbering is on and mChkrundoc is "Y";
                ' otherwise the code typed by the user is kept.
                If mChkrundoc = "Y" Then
                    myCmd.Parameters.Clear()
                    mSqlstr = "Select * From Docno Where BranchNo = " & AddParam("BranchNo", myBranchNo)

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then

                        If myWorkBranch = "Y" Then
                            ' With branch numbering the code is the prefix, the branch and a dash
                            ' before the next run; e.g. Procoderef "PR", branch "01" and
                            ' Procoderun 41 give "PR01-" followed by RunDigit(42).
                            TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Procoderun") + 1)
                        Else
                            TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & RunDigit(mySqldr.Item("Procoderun") + 1)
                        End If

                        Dim mRun As Integer
                        mRun = mySqldr.Item("Procoderun")
                        mRun = mRun + 1
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        ' The Where clause also requires the counter to still hold the value just
                        ' read, so if another save has already moved it, no row matches.
                        mSqlstr = "Update Docno Set Procoderun=" & mRun & " Where BranchNo = " & AddParam("BranchNo", myBranchNo) & " And Procoderun=" & (mRun - 1)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSqlstr
                            .Connection = myConn
                            .Transaction = myTr
                            ' A zero row count means the counter changed after it was read; the
                            ' exception goes to the Catch, which rolls back and shows the message.
                            If .ExecuteNonQuery() = 0 Then Throw New Exception(mDupMsg)
                            .Parameters.Clear()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If

            myCmd.Parameters.Clear()
            mSqlstr = "Insert Into Promotionhead (Promotioncode,Promotiondes,Promotionexp,Proformember,Probeginday,Proendday,Procondition1,Procondition2,"
            mSqlstr = mSqlstr & "Procondition3,Protype,Comments,BranchNo) "
            mSqlstr = mSqlstr & "Values (" & AddParam("Promotioncode", TxtPromotioncode.Text) & ","
            mSqlstr = mSqlstr & AddParam("Promotiondes", TxtPromotiondes.Text) & ","
            ' Index 0 stores 'Y'; any other index, including -1 when nothing is chosen, stores
            ' 'N'. The same rule applies to the member combo.
            If ComboPromotionexp.SelectedIndex = 0 Then
                mSqlstr = mSqlstr & "'Y',"
            Else
                mSqlstr = mSqlstr & "'N',"
            End If
            If ComboProformember.SelectedIndex = 0 Then
                mSqlstr = mSqlstr & "'Y',"
            Else
                mSqlstr = mSqlstr & "'N',"
            End If
            ' The dates go into the text as quoted literals rather than parameters, so they take
            ' no "?" position in the OleDb parameter order.
            mSqlstr = mSqlstr & "'" & CheckDate(TxtProbeginday.DateTime) & "',"
            mSqlstr = mSqlstr & "'" & CheckDate(TxtProendday.DateTime) & "',"
            mSqlstr = mSqlstr & AddParam("Procondition1", TxtProcondition1.Text) & ","
            mSqlstr = mSqlstr & AddParam("Procondition2", TxtProcondition2.Text) & ","
            mSqlstr = mSqlstr & AddParam("Procondition3", TxtProcondition3.Text) & ","
            ' Type indexes 0 to 3 map to the codes R1 to R4, in that order.
            If ComboProtype.SelectedIndex = 0 Then
                mSqlstr = mSqlstr & "'R1',"
            ElseIf ComboProtype.SelectedIndex = 1 Then
                mSqlstr = mSqlstr & "'R2',"
            ElseIf ComboProtype.SelectedIndex = 2 Then
                mSqlstr = mSqlstr & "'R3',"
            ElseIf ComboProtype.SelectedIndex = 3 Then
                mSqlstr = mSqlstr & "'R4',"
            End If
            mSqlstr = mSqlstr & AddParam("Comments", TxtComments.Text) & ","
            mSqlstr = mSqlstr & AddParam("BranchNo", myBranchNo) & ")"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' Rows are walked by moving the grid's focus, because every value below is read from
            ' the focused row; the loop runs once per grid row.
            GridView.MoveFirst()
            For n As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank Procode are skipped and are not inserted.
                If Trim(GridView.GetFocusedRowCellValue("Procode")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    mSqlstr = "Insert Into Proreduce(Promotioncode,Procode,Prodes,Procalc,Provalue,Proreduceby,Proreduce)"
                    mSqlstr = mSqlstr & "Values (" & AddParam("Promotioncode", TxtPromotioncode.Text) & ","
                    ' For the first promotion type the line is stored with the code 'ALL' instead
                    ' of the grid's product code.
                    If ComboProtype.SelectedIndex = 0 Then
                        mSqlstr = mSqlstr & "'ALL',"
                    Else
                        mSqlstr = mSqlstr & AddParam("Procode", Convert.ToString(GridView.GetFocusedRowCellValue("Procode"))) & ","
                    End If
                    mSqlstr = mSqlstr & AddParam("Prodes", Convert.ToString(GridView.GetFocusedRowCellValue("Prodes"))) & ","
                    ' Only the first character of the calculation and reduce-by values is stored;
                    ' e.g. a cell showing "Amount" is saved as "A".
                    mSqlstr = mSqlstr & AddParam("Procalc", Mid(GridView.GetFocusedRowCellValue("Procalc"), 1, 1)) & ","
                    mSqlstr = mSqlstr & AddParam("Provalue", GridView.GetFocusedRowCellValue("Provalue")) & ","
                    mSqlstr = mSqlstr & AddParam("Proreduceby", Mid(GridView.GetFocusedRowCellValue("Proreduceby"), 1, 1)) & ","
                    mSqlstr = mSqlstr & AddParam("Proreduce", GridView.GetFocusedRowCellValue("Proreduce")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlstr
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                End If
                GridView.MoveNext()
            Next
            GridView.MoveFirst()

            ' This call runs after the inserts and before the commit, while the transaction is
            ' still open.
            AdditemFHD()

            myTr.Commit()
            myConn.Close()

            If myClearText = "Y" Then ClearText()

            ' Reset only after a successful commit, so later adds keep the typed code until
            ' numbering is switched back on.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback sits in its own Try so an error during the rollback does not hide the
            ' message already shown for the original failure.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs on success, on failure and after the duplicate-code exit alike, putting the
            ' form title back into add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
