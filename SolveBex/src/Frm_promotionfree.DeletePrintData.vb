' Deletes one promotion and prints or designs its report, using the code typed in TxtPromotioncode
' or picked on a seek dialog. DeleteData checks the permission flag and an existing Promotionhead
' row, then deletes the matching rows from Promotionhead, Profreehead and Profreedetail inside a
' single transaction. PrintData loads the same three tables into one DataSet and hands it to a
' Stimulsoft report, either for preview or for design. All three database paths share the
' form-level myConn, myCmd, myAdapter and myTr objects and choose the provider from
' myDatabasetype: 0 for OleDb, 1 for SqlClient and 2 for MySQL.
Partial Public Class Frm_promotionfree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clause on TxtPromotioncode_Leave can attach to the box's
    ''' Leave event.
    ''' </summary>
    Friend WithEvents TxtPromotioncode As System.Windows.Forms.TextBox


#Region "Main"

    Private Sub DeleteData()
        Dim mSqlStr As String
        Dim mParamName As String

        Dim mTrOleDb As OleDb.OleDbDataReader
        Dim myTrOleDb As OleDb.OleDbTransaction

        Dim mTrSqlClient As SqlClient.SqlDataReader
        Dim myTrSqlClient As SqlClient.SqlTransaction

        Dim mTrMySQL As MySql.Data.MySqlClient.MySqlDataReader
        Dim myTrMySQL As MySql.Data.MySqlClient.MySqlTransaction

        ' A flag of "N" stops the delete before any message or database work happens.
        If mCandelete = "N" Then Exit Sub

        'check for not data found
        If Trim(TxtPromotioncode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No leaves the database untouched, because no connection has been opened yet.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Only the values 0, 1 and 2 create a new connection and command here.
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
        ' OleDb binds parameters by position with "?", while SqlClient and MySQL bind by name; for
        ' type 1 the query becomes "Select * From  Promotionhead Where
        ' Promotioncode=@Promotioncode".
        mParamName = If(myDatabasetype = 0, "?", "@Promotioncode")

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The existence check and all three deletes run on this one transaction at
            ' ReadCommitted, so they either all commit together or are all rolled back in the
            ' Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'check for data on promotion head
            mSqlStr = "Select * From  Promotionhead Where Promotioncode=" & mParamName
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                .Transaction = myTr
                ' This parameter is added only once and stays in myCmd's collection, so the three
                ' DELETE commands below reuse it without adding their own.
                .Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()

            ' A code with no head row shows the not-found message and exits before any delete. The
            ' Finally block still runs and resets the caption.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader has to be closed before the same connection can run ExecuteNonQuery.
            mySqldr.Close()

            'delete data from table promotion head
            mSqlStr = "Delete From Promotionhead "
            mSqlStr = mSqlStr & "Where Promotioncode=" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'delete data from table free head
            mSqlStr = "Delete From Profreehead "
            mSqlStr = mSqlStr & "Where Promotioncode=" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'delete data from table free detail
            mSqlStr = "Delete From Profreedetail "
            mSqlStr = mSqlStr & "Where Promotioncode=" & mParamName & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Nothing deleted is kept until this commit; an exception in any of the three deletes
            ' skips it and goes to the rollback.
            myTr.Commit()
            myConn.Close()

            ' The form is cleared only after a successful commit, so a failed delete leaves the
            ' entered data on screen.
            ClearText()
            mChkrundoc = "N"

        Catch myErr As Exception
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The inner Try discards any error raised by Rollback itself, so the user sees only
            ' the original failure message.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs after success, failure and the not-found exit alike, and puts the form caption
            ' back into "Add" mode.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

#End Region

#Region "Print"

    Private Sub ToolStripPrint_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" previews the report and any other value opens the designer, and each mode checks its own
    ''' permission flag. The three queries fill tables named Promotionhead, Profreehead and
    ''' Profreedetail in one DataSet.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mDs As DataSet
        Dim mReportFile As String
        Dim mParamName As String

        Dim mRepsql As String

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        'check for database connection
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myrep As New Stimulsoft.Report.StiReport

        mReportFile = myReportPath & "\Rep_promotionfree.mrt"

        mRepsql = ""
        ' Uses the same placeholder rule as DeleteData, "?" for OleDb and a named parameter for
        ' the others.
        mParamName = If(myDatabasetype = 0, "?", "@Promotioncode")

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'for head
            mRepsql = "Select * From Promotionhead Where Promotioncode =" & mParamName & " "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mRepsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mRepsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mRepsql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)

            mDs = New DataSet
            myAdapter.Fill(mDs, "Promotionhead")

            'for free head
            mRepsql = "Select * From Profreehead Where Promotioncode =" & mParamName & "  Order By Procode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mRepsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mRepsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mRepsql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)

            myAdapter.Fill(mDs, "Profreehead")


            mRepsql = "Select * From Profreedetail Where Promotioncode =" & mParamName & "  Order By Stcode"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mRepsql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mRepsql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mRepsql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)

            myAdapter.Fill(mDs, "Profreedetail")


            ' The empty-head check applies only to preview, so the designer still opens when no
            ' promotion matches.
            If mChkprintdata = "P" Then
                If mDs.Tables("Promotionhead").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            myrep.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myrep.Load(mReportFile)
            ' The variables are assigned after Compile, on the compiled report object.
            myrep.Compile()
            myrep("Companyname") = myCompanyName
            myrep("Printname") = myUserName


            ' Registers all three filled tables with the report under the names that were passed
            ' to Fill.
            myrep.RegData(mDs)

            If mChkprintdata = "P" Then
                myrep.Show()
            Else
                myrep.Design()
            End If
            myConn.Close()
        Catch myErr As Exception
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

#End Region

#Region "Textbox"


    Private Sub TxtPromotioncode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPromotioncode.Leave
        ' The box text is passed as typed, without the Trim that DeleteData applies, so only a
        ' completely empty box is skipped.
        If TxtPromotioncode.Text.Length > 0 Then ShowPromotioncode(TxtPromotioncode.Text)
    End Sub

#End Region

#Region "Button"


    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim myFrm As New Frm_seekpromotionfree

        myFrm.Location = New Point(myScreenX, myScreenY)
        ' ShowDialog blocks until the seek form closes, so myFormParameterStrA is read only
        ' afterwards; a blank or whitespace-only value means no code is loaded.
        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        'check for seek criteria
        If Trim(myFormParameterStrA).Length > 0 Then ShowPromotioncode(myFormParameterStrA)
    End Sub

#End Region


End Class
